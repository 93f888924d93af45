/*
 * Creatable COM string enumerator whose constructor activates the native coclass by Guid; Reset,
 * Skip and Next walk its strings, and every member forwards to the native object.
 */
namespace olelib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Next returns its HRESULT as an int (1 on a short read); other members throw on failure.
    /// Expand takes pszExpand as a raw int address.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("03C036F1-A186-11D0-824A-00AA005B4383")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ACListISFClass : IEnumString, ACListISF, IACList {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        public virtual extern int Next([In()] int celt, out int rgelt, [Optional()] [DefaultParameterValue(0)] out int pceltFetched);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Skip([In()] int celt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEnumString Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Expand([In()] int pszExpand);
    }
}
