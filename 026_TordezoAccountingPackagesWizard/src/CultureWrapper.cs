/*
 * Holds an optional ICulture, set through the constructor or the Culture property, and turns it
 * into text through ToString.
 */
using System.Runtime.InteropServices ;
using LormeVio;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    class CultureWrapper
    {
        // field
        private ICulture _culture;

        // constructors
        public CultureWrapper()
        {
            this._culture = null;
        }
        public CultureWrapper(ICulture culture)
        {
            this._culture = culture;
        }

        // Properties
        public ICulture Culture
        {
            get { return this._culture; }
            set { this._culture = value; }
        }

        // Overriding
        public override string ToString()
        {
            // A null culture, as left by the parameterless constructor, prints as three dashes
            // instead of throwing.
            return (this._culture != null ? this._culture.DisplayName : "---");
        }       
    }
}
