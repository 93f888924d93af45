// Blank placeholders for the images of the project's resources (Properties/Resources.resx is not
// in the repository): each is a transparent bitmap of the size the forms draw it at.
using System.Drawing;

namespace Tordezo.Security.Properties
{
    internal class Resources
    {
        internal static Bitmap Keys { get { return new Bitmap(48, 48); } }
        internal static Bitmap Users { get { return new Bitmap(48, 48); } }
        internal static Bitmap Help { get { return new Bitmap(16, 16); } }
        internal static Bitmap New { get { return new Bitmap(16, 16); } }
        internal static Bitmap Report { get { return new Bitmap(16, 16); } }
        internal static Bitmap Categorized { get { return new Bitmap(16, 16); } }
        internal static Bitmap Alphabetical { get { return new Bitmap(16, 16); } }
    }
}
