/*
 * Wraps a COM error collection: constructing it activates the native coclass by its Guid, and each
 * call crosses interop to that object, so no state is kept on the managed side.
 */
namespace arpro2 {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// DefaultMember together with DispId 0 on Item lets late-bound callers index the collection
    /// directly.
    /// </summary>
    [Guid("1102A4ED-0604-11D2-AB23-00C04FA372BC")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Item")]
    [ComImport()]
    public class arErrorsClass : IarErrors, arErrors {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item([In()] short Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern short Count();
        /// <summary>
        /// Hidden from type-library browsers; its strings travel as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(332)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern arError AddError([MarshalAs(UnmanagedType.BStr)] [In()] string Source, [In()] int Number, [MarshalAs(UnmanagedType.BStr)] [In()] string Description);
    }
}
