/*
 * A GUID key paired with a VARIANT value; Pack=8 lets the variant align on eight bytes.
 */
namespace olelib {
    using System.Runtime.InteropServices;
    
    
    [StructLayout(LayoutKind.Sequential, Pack=8, CharSet=CharSet.Ansi)]
    public struct CUSTDATAITEM {
        
        // Fields
        public UUID iid;
        
        [MarshalAs(UnmanagedType.Struct)]
        public object varValue;
    }
}
