/*
 * COM-visible helper whose single method calls AddonHelper.ImportDLR on a path and returns true
 * when the result is non-null.
 */
using System.Runtime.InteropServices;
namespace Tordezo.Extensibility.Languages {
    [Guid("E2DC17DA-4449-446B-808D-CD94E10942B0")]
    [ComVisible(true), ProgId("Tordezo.Extensibility.Languages.LanguageHelper.11")]
    public class LanguageHelper {
        public bool ImportDLR(string path) {
            return AddonHelper.ImportDLR(path) != null;
        }
    }
}
