/*
 * Pairs an interface reference, marshalled as IDispatch, with an int cookie, in native order.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)]
    public struct CONNECTDATA {
        
        // Fields
        [MarshalAs(UnmanagedType.IDispatch)]
        public object pUnk;
        
        public int dwCookie;
    }
}
