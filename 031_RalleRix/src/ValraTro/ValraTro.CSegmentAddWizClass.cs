/*
 * Declares a COM proxy for a class that serves its own interfaces and also LormeVio._ISyncAction.
 * Every member is an extern call forwarded to the native object. Display, Execute and SaveChanges
 * return a bool, and the other members return nothing. Expand and NodeCheck take a node as a
 * late-bound IDispatch object. KeyUp and MouseUp take their key, button, shift and coordinate
 * values by reference, so the native side can change them before they come back.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("8F6D5F7B-4927-4C4D-A821-5BD6FF508A07"), ComImport]
    public class CSegmentAddWizClass : _CSegmentAddWiz, CSegmentAddWiz, LormeVio._ISyncAction
    {
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Display([In, MarshalAs(UnmanagedType.Interface)] ValraTro.ISegmentAddWiz SegmentAddZizForm);
        /// <summary>
        /// Execute and OnSynchronize carry no DispId, unlike the other members. The Progress
        /// interface is passed by reference, so a different object can come back in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SaveChanges();
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnSegmentDefOrderChange();
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CancelChanges();
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Expand([In, MarshalAs(UnmanagedType.IDispatch)] object Node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)]
        public virtual extern void KeyUp([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MouseUp([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [DispId(0x60020008), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void NodeCheck([In, MarshalAs(UnmanagedType.IDispatch)] object Node);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
