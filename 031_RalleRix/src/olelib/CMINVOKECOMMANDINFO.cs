/*
 * Command-invocation parameters in native order; string fields such as lpVerb hold raw addresses
 * in ints, not marshalled text.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CMINVOKECOMMANDINFO {
        /// <summary>
        /// Carries the struct's byte size.
        /// </summary>
        public int cbSize;
        public InvokeCommandMask fMask;
        public int hwnd;
        public int lpVerb;
        public int lpParameters;
        public int lpDirectory;
        public int nShow;
        public int dwHotKey;
        public int hIcon;
    }
}
