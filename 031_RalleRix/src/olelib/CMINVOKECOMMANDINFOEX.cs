/*
 * Extended invocation record that repeats the basic record's nine fields in the same order, so its
 * first nine fields line up with CMINVOKECOMMANDINFO; further string addresses and a point follow.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CMINVOKECOMMANDINFOEX {
        
        // Fields
        public int cbSize;
        
        public InvokeCommandMask fMask;
        
        public int hwnd;
        
        public int lpVerb;
        
        public int lpParameters;
        
        public int lpDirectory;
        
        public int nShow;
        
        public int dwHotKey;
        
        public int hIcon;
        
        public int lpTitle;
        
        public int lpVerbW;
        
        public int lpParametersW;
        
        public int lpDirectoryW;
        
        public int lpTitleW;
        
        /// <summary>
        /// The point is embedded inline, not reached through a pointer.
        /// </summary>
        public POINT ptInvoke;
    }
}
