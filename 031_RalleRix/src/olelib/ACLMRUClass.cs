/*
 * Creatable COM string enumerator activated by its Guid on construction. Reset, Skip and Next move
 * through its strings, Clone returns another enumerator, and each call goes straight to the native
 * object.
 */
namespace olelib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Next keeps its HRESULT as an int because of PreserveSig, so a short read (1) does not throw;
    /// the other methods raise exceptions on failure.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6756A641-DE71-11D0-831B-00AA005B4383")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ACLMRUClass : IEnumString, ACLMRU, IACList {
        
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
