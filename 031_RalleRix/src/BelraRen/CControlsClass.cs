/*
 * Exposes a creatable COM collection of CControl items to .NET. Each member is an extern
 * InternalCall stub, so the runtime forwards every call to the COM object registered under the
 * class Guid, and no managed code runs in these bodies. Callers can add controls, create one for
 * an associated object, look controls up by name, object, type or data field, reorder them, and
 * remove them. The collection can also write itself to, and read itself from, an XML DOM element.
 * foreach works over it through the bridged COM enumerator.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with FCanCreate lets managed code create this object with new, which creates the
    /// COM object by this Guid. ClassInterfaceType.None means no class interface is generated, so
    /// callers reach the members through the implemented interfaces.
    /// </summary>
    [Guid("CBFEBF6B-B1F6-4856-A00F-DF29DAEDEF78"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class CControlsClass : _CControls, CControls, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enum dispatch id. The custom marshaler wraps the COM
        /// enumerator it returns as an IEnumerator, which is what lets foreach run over this
        /// collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Control is passed by ref with In and Out, so the COM side can hand back a different
        /// reference, and the caller's variable holds it after the call. AddEx and CreateControl
        /// pass their objects the same way.
        /// </summary>
        [DispId(0x60060004), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref CControl Control);
        [DispId(0x60060005), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddEx([In, Out, MarshalAs(UnmanagedType.Interface)] ref CControl Control, [In, Optional] int Before, [In, Optional] int After);
        [DispId(0x60060006), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CControl CreateControl([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object AssociatedControl);
        /// <summary>
        /// Remove selects by index and returns nothing, while RemoveControl selects by name and
        /// returns a bool. In both, TerminateControl is sent as true unless the caller passes
        /// false.
        /// </summary>
        [DispId(0x60060007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove(int Index, bool TerminateControl=true);
        [DispId(0x60060008), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool RemoveControl([MarshalAs(UnmanagedType.BStr), In] string ControlName, bool TerminateControl=true);
        [DispId(0x6006000a), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CControl GetControl([MarshalAs(UnmanagedType.BStr), In] string ControlName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CControl GetControlFromObject([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Control);
        /// <summary>
        /// MustBeEnabled is sent as false when the caller leaves it out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CControl GetControlByType(DynaControlType ControlType, [In] bool MustBeEnabled=false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CControl GetControlFromDataField([In, MarshalAs(UnmanagedType.BStr)] string DataField);
        [DispId(0x60060014), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SortOnTabIndex();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060016)]
        public virtual extern void SendToBack([MarshalAs(UnmanagedType.BStr), In] string ControlName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060017)]
        public virtual extern void BringToFront([MarshalAs(UnmanagedType.BStr), In] string ControlName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060018)]
        public virtual extern void Translate();
        [DispId(0x60060019), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
        /// <summary>
        /// Element is passed by ref In/Out, so after the call the caller's variable may point to a
        /// different element. XMLSerialize also returns an element of its own. Neither method
        /// carries a DispId attribute, unlike the other members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref MSXML2.IXMLDOMElement Element);
    }
}
