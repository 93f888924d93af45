/*
 * A creatable COM string enumerator: constructing it activates the native coclass by Guid. Callers
 * reposition it with Reset and Skip and read strings with Next. Every call is forwarded through
 * interop, so no state lives on the managed side.
 */
namespace olelib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Next alone hands back its raw HRESULT as an int, where 1 means fewer than celt items
    /// arrived; the other methods throw on a failing HRESULT.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("00BB2764-6A77-11D0-A535-00C04FD7D062")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class ACLHistoryClass : IEnumString, ACLHistory, IACList {
        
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
