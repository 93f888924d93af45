/*
 * Wraps a COM coclass for a collection of CMenuItem objects. Items can be added, inserted, removed
 * and cleared, and the collection can be walked with foreach. Four Display methods each return a
 * CMenuItem interface. The class raises ItemClick and Popup through the COM source interface named
 * on it, and it implements _ISubclass through WindowProc. Every member is extern, so all item
 * state lives in the COM object.
 */
using PelbeVan;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    /// <summary>
    /// ComSourceInterfaces names __CMenuItems as the event source, which is what binds the
    /// ItemClick and Popup events below to COM connection points. The trailing \0 ends the list of
    /// source interface names.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("11020685-6A91-42D3-BD35-084E26A00E35"), ComSourceInterfaces("LormeVio.__CMenuItems\0"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMenuItemsClass : _CMenuItems, CMenuItems, __CMenuItems_Event, _ISubclass, IEnumerable
    {
        /// <summary>
        /// Read-only: no setter is declared.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        // Methods
        [TypeLibFunc((short) 0x40), DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Visible defaults to true through DefaultParameterValue, so callers may omit it. The
        /// three strings go across as BSTRs.
        /// </summary>
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem Add([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Caption, [MarshalAs(UnmanagedType.BStr), In] string Value, [Optional, DefaultParameterValue(true), In] bool Visible);
        /// <summary>
        /// Before is passed by ref, so the COM side may write a value back into the caller's
        /// variable. MenuItem goes across as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem Insert([In, MarshalAs(UnmanagedType.Interface)] CMenuItem MenuItem, [In, Out] ref int Before);
        /// <summary>
        /// MenuItem is ref, so after the call the caller's variable may refer to a different
        /// CMenuItem than the one passed in.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddMenuItem([In, Out, MarshalAs(UnmanagedType.Interface)] ref CMenuItem MenuItem);
        /// <summary>
        /// Takes the same arguments as Add, with the same Visible default of true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem CreateMenuItem([In, MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.BStr), In] string Caption, [In, MarshalAs(UnmanagedType.BStr)] string Value, [Optional, In, DefaultParameterValue(true)] bool Visible);
        /// <summary>
        /// Index is marshalled as a VARIANT, so a number or a string can be passed; how it is
        /// matched against the items is decided by the COM object.
        /// </summary>
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// hWnd is a 32-bit int, so any handle passed here must fit in 32 bits.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem Display([In] int hWnd);
        /// <summary>
        /// x and Y are single-precision floats here, while DisplayXPEx below takes int coordinates.
        /// </summary>
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem DisplayMenu([In] int hWnd, [In] float x, [In] float Y);
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItem DisplayXP();
        [return: MarshalAs(UnmanagedType.Interface)][DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern CMenuItem DisplayXPEx([In] int x, [In] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        public virtual extern void Sort();
        /// <summary>
        /// No DispId is given; this member implements the _ISubclass interface the class declares.
        /// Its four ints take a window handle, a message and two message parameters, and the int
        /// result goes back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
        /// <summary>
        /// Adding a handler goes through the __CMenuItems source interface, so it sets up a COM
        /// event sink on the underlying object.
        /// </summary>
        public virtual extern event __CMenuItems_ItemClickEventHandler ItemClick;
        public virtual extern event __CMenuItems_PopupEventHandler Popup;
    }
}
