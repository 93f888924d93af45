/*
 * Declares two COM-imported classes whose methods have no managed bodies. The runtime forwards
 * each call to the native COM object registered under the class GUID, passing strings as BSTRs and
 * object references as COM interface pointers. CExtendedCtrlPropClass reads and writes a property
 * value, returns a clone and moves to and from an MSXML element. CFormActionsClass drives a form's
 * record handling: saving, searching, navigating and opening or locating a data set. All state
 * lives in the COM object, so the managed wrappers keep nothing between calls.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because of ComImport and the GUID, `new CExtendedCtrlPropClass()` activates the registered
    /// COM class. ClassInterfaceType.None means no class interface is generated, so each member is
    /// reached through the interfaces listed in the declaration and must match their signatures.
    /// </summary>
    [Guid("F9D809AB-87D1-4442-9392-0381F0BB44A6"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(2)]
    public class CExtendedCtrlPropClass : _CExtendedCtrlProp, CExtendedCtrlProp, LormeVio._IXMLSerializable
    {
        /// <summary>
        /// The clone comes back as a COM interface pointer wrapped in a runtime callable wrapper,
        /// so its lifetime follows COM reference counting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CExtendedCtrlProp GetClone();
        /// <summary>
        /// Culture may be omitted by callers. The returned string is marshaled from a BSTR.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetPropertyValue([Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.ICulture Culture);
        /// <summary>
        /// The locale identifier travels as a string rather than a number, and both arguments are
        /// marshaled as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern bool SetPropertyValue([MarshalAs(UnmanagedType.BStr), In] string Value, [In, MarshalAs(UnmanagedType.BStr)] string LCID = "");
        /// <summary>
        /// Element is passed by reference in both directions, so the COM side can replace the
        /// caller's variable as well as return an element.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([Out, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// As with XMLSerialize, the ref Element may be changed by the COM object, so callers
        /// should reread their variable after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([Out, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Like CExtendedCtrlPropClass, this class activates the registered COM class through its GUID
    /// and exposes members only through its interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("AD97EEC5-1B27-45DD-BC56-5781C65E2761"), ComImport]
    public class CFormActionsClass : _CFormActions, CFormActions
    {
        /// <summary>
        /// CancelUpdate is optional yet passed by reference: its value goes in, and the COM object
        /// can write a new value back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        public virtual extern bool SaveWithoutAsking([Out, Optional, In] ref bool CancelUpdate, [In] bool AllowCancelOnUnmodifiedNewRecord = true);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool AskToSave([Optional, Out, In] ref bool CancelUpdate, [In] bool RefreshOnCancel = true, [In] bool AllowCancelOnUnmodifiedNewRecord = true);
        /// <summary>
        /// Callers omitting the last two arguments get FormLoad false and AllowAsync true.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Search([In] bool CurrentControl, [In] bool FormLoad = false, [In] bool AllowAsync = true);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SelectRecord();
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void NotifyChanges([MarshalAs(UnmanagedType.BStr), In, Optional] string PropName);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool RefreshFormData([In] bool AllowBeep = true, [In] bool IsNewRecord = false);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Add([In] bool Silent = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        public virtual extern bool Delete();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        public virtual extern bool MovePrevious([In] bool ForceMoving = false);
        [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        public virtual extern bool MoveFirst([In] bool ForceMoving = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        public virtual extern bool MoveLast([In] bool ForceMoving = false);
        [DispId(0x60030011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Save([In] bool AllowAddNewAfterSave = true);
        [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool CancelUpdate([In] bool StayAtRecord = false);
        [DispId(0x60030013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Validate([In] bool ShowMessage = false, [In] bool Final = false);
        [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool RefreshDataSet([In] bool CurrentOnly = false);
        /// <summary>
        /// Parameters with DefaultParameterValue receive fomDefault and false when omitted.
        /// Criterias, LocatorID, Properties and Parameters are optional without a stated default.
        /// Parameters is marshaled as a VARIANT. Cancelled is an in/out flag the COM object may
        /// set.
        /// </summary>
        [DispId(0x60030015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool OpenDataSet([Optional, In, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] EvmeVio.FormOpenModeEnum OpenMode, [DefaultParameterValue(false), Optional, In] bool Modal, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional] int LocatorID, [In, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.CProperties Properties, [In, Out, Optional, DefaultParameterValue(false)] ref bool Cancelled, [MarshalAs(UnmanagedType.Struct), In, Optional] object Parameters, [In] bool AllowAsync = true);
        /// <summary>
        /// Cancelled works as in OpenDataSet: an optional in/out flag that defaults to false and
        /// can be written back by the COM object.
        /// </summary>
        [DispId(0x60030016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Locate([In] int ID, [In, Out, Optional, DefaultParameterValue(false)] ref bool Cancelled);
    }
}
