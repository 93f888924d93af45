/*
 * Creatable COM string enumerator: new activates the coclass by Guid, and Reset, Skip, Next, Clone
 * and Expand all run in the native object through interop, with nothing stored in managed fields.
 */
namespace olelib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Only Next returns its HRESULT unchanged as an int, so callers check it for 1 when fewer than
    /// celt items come back; the others throw instead.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("00BB2765-6A77-11D0-A535-00C04FD7D062")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ACLMultiClass : IEnumString, ACLMulti, IACList {
        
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
