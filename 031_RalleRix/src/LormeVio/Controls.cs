/*
 * Declares the COM interfaces, event delegates and one enum that managed code uses to work with a
 * COM library. The single-underscore interfaces are hidden dual interfaces whose methods mostly
 * carry DispIds. The double-underscore ones are dispatch-only event sources whose methods use
 * PreserveSig and DispIds starting at 1. Each event method has a ComVisible(false) delegate with
 * the same parameters, so a managed handler can receive the event and write its ref arguments
 * back. Some interfaces refer to each other: _IProgress.Display takes an ISyncAction, whose
 * Execute takes an IProgress.
 */
namespace LormeVio
{
    using System;
    using System.Diagnostics;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// FDual allows calls through the vtable or IDispatch, FHidden keeps the interface out of
    /// object browsers, and FNonExtensible fixes the dispatch surface to the declared members; the
    /// same flags repeat on every single-underscore interface below. Start takes the window handle
    /// as a 32-bit int.
    /// </summary>
    [Guid("3A816650-3517-4066-8287-967674F3C1B2")]
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CVirtualText
    {
        [DispId(1610809347)]
        void Start([In] int hWnd);
        [DispId(1610809348)]
        void Terminate();
    }

    [Guid("DA25D503-877C-428A-AF6B-0F471E41E638")]
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _IComparable
    {
        /// <summary>
        /// Compare takes another element and StringCompare takes a BSTR; both answer with a 16-bit
        /// integer.
        /// </summary>
        [DispId(1610809346)]
        short Compare([In, MarshalAs(UnmanagedType.Interface)] IComparable Element);
        [DispId(1610809347)]
        short StringCompare([In, MarshalAs(UnmanagedType.BStr)] string Value);
    }

    [Guid("8D632627-A5E7-4051-BDBC-25306D420FEF")]
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _ICulture
    {
        /// <summary>
        /// Only GetBaseCulture has an explicit DispId. ID and Key are read-only and the rest are
        /// settable. Lcid and LCIDHex are separate properties that this interface does not keep in
        /// step.
        /// </summary>
        [DispId(1610809360)]
        BaseCultureEnum GetBaseCulture();
        int ID { get; }
        string Key { get; }
        string Name { get; set; }
        string DisplayName { get; set; }
        string EnglishName { get; set; }
        int Lcid { get; set; }
        string LCIDHex { get; set; }
        string ParentCulture { get; set; }
        string FallbackCulture { get; set; }
        string AddonId { get; set; }
        string Version { get; set; }
        int OEMCodePage { get; set; }
        string AddonLicenseType { get; set; }
    }

    [Guid("CBAD930B-A13D-48E1-8C0B-8E2098EB9B9C")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), ComImport]
    public interface _IProgress
    {
        /// <summary>
        /// Display receives the ISyncAction by ref and is modal unless the caller passes false; the
        /// result is a VARIANT_BOOL. Execute on _ISyncAction receives an IProgress by ref, so an
        /// action holds a reference through which Value, Status and Caption can be set.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool Display([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISyncAction Action, [In] bool Modal = true);
        [DispId(1610809348)]
        void Unload();
        int Value { get; set; }
        string Status { get; set; }
        string Caption { get; set; }
    }

    [Guid("BA052D89-4BA5-4DDA-ADF4-39226544E8DA")]
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _IResources
    {
        /// <summary>
        /// Only ID is required; ProjectName and Culture are optional, so a string can be fetched
        /// without naming either.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetString([In] int ID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string ProjectName, [In, Optional, MarshalAs(UnmanagedType.Interface)] ICulture Culture);
    }

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("FCDDAAC5-D45E-4C6A-BC29-88D1AD46883E"), ComImport]
    public interface _ISyncAction
    {
        /// <summary>
        /// Execute alone has a DispId and VARIANT_BOOL marshaling here; OnSynchronize takes a plain
        /// bool flag.
        /// </summary>
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool Execute([In, Out, MarshalAs(UnmanagedType.Interface)] ref IProgress Progress);
        void OnSynchronize(bool showQuestion);
    }

    [Guid("8F4F6D9A-C322-4368-A9D0-8EDCB28A402E"), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _IXMLSerializable
    {
        /// <summary>
        /// XMLSerialize takes an MSXML2 element by ref and also returns an element, while
        /// XMLDeserialize takes one by ref and returns nothing.
        /// </summary>
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [DispId(1610809345)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// InterfaceIsIDispatch makes this a pure dispatch interface, so events arrive by DispId, and
    /// ItemClick and Popup are matched only while 1 and 2 stay as declared. PreserveSig keeps the
    /// void signatures without HRESULT translation.
    /// </summary>
    [Guid("1DD99C58-9AAA-404F-A23D-BED3D3B77E1F"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __CMenuItems
    {
        [PreserveSig, DispId(1)]
        void ItemClick([In, Out, MarshalAs(UnmanagedType.Interface)] ref CMenuItem MenuItem);
        [PreserveSig, DispId(2)]
        void Popup([In, MarshalAs(UnmanagedType.Interface)] CMenuItem MenuItem, [In, Out] ref bool Updated);
    }

    /// <summary>
    /// ComVisible(false) keeps the delegate out of COM exports. Its parameters copy ItemClick
    /// exactly, including ref, so a handler that replaces MenuItem passes the new reference back.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CMenuItems_ItemClickEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref CMenuItem MenuItem);

    /// <summary>
    /// Updated is by ref, so a handler's assignment reaches the code that raised Popup.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CMenuItems_PopupEventHandler([In, MarshalAs(UnmanagedType.Interface)] CMenuItem MenuItem, [In, Out] ref bool Updated);

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("7903D128-5B0E-4FB9-AEEC-58E12DE41694"), ComImport]
    public interface __CProcessHelper
    {
        /// <summary>
        /// Four events with DispIds 1 to 4: ProcessCreated carries a process id as int,
        /// ProcessFound a BSTR, and the other two carry no data.
        /// </summary>
        [PreserveSig, DispId(1)]
        void ProcessCreated([In] int ProcessID);
        [PreserveSig, DispId(2)]
        void ProcessTerminated();
        [PreserveSig, DispId(3)]
        void OperationCancelled();
        [PreserveSig, DispId(4)]
        void ProcessFound([In, MarshalAs(UnmanagedType.BStr)] string Process);
    }

    /// <summary>
    /// These four delegates appear in a different order from the events; each is named after its
    /// interface and method.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CProcessHelper_OperationCancelledEventHandler();

    [ComVisible(false)]
    public delegate void __CProcessHelper_ProcessCreatedEventHandler([In] int ProcessID);

    [ComVisible(false)]
    public delegate void __CProcessHelper_ProcessFoundEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Process);

    [ComVisible(false)]
    public delegate void __CProcessHelper_ProcessTerminatedEventHandler();

    [Guid("5437F25F-8B82-438F-9DBE-198EE7DE1E79"), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CPropNotifier
    {
        /// <summary>
        /// Both events pass the property name together with its DISPID.
        /// </summary>
        [PreserveSig, DispId(1)]
        void PropertyChanged([In, MarshalAs(UnmanagedType.BStr)] string Property, [In] int DISPID);
        [PreserveSig, DispId(2)]
        void RequestEdit([In, MarshalAs(UnmanagedType.BStr)] string Property, [In] int DISPID);
    }

    [ComVisible(false)]
    public delegate void __CPropNotifier_PropertyChangedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Property, [In] int DISPID);

    [ComVisible(false)]
    public delegate void __CPropNotifier_RequestEditEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Property, [In] int DISPID);

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("194D5128-7AB0-409B-B6C3-42CF4B798FD9"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), ComImport]
    public interface __CScrollBars
    {
        /// <summary>
        /// Scroll and Change share one signature, and ScrollBar and EndScroll are both by ref, so a
        /// handler's writes flow back to the raiser.
        /// </summary>
        [PreserveSig, DispId(1)]
        void Scroll([In, Out] ref ScrollBarConstantsEnum ScrollBar, [In, Out] ref bool EndScroll);
        [PreserveSig, DispId(2)]
        void Change([In, Out] ref ScrollBarConstantsEnum ScrollBar, [In, Out] ref bool EndScroll);
    }

    [ComVisible(false)]
    public delegate void __CScrollBars_ChangeEventHandler([In, Out] ref ScrollBarConstantsEnum ScrollBar, [In, Out] ref bool EndScroll);

    [ComVisible(false)]
    public delegate void __CScrollBars_ScrollEventHandler([In, Out] ref ScrollBarConstantsEnum ScrollBar, [In, Out] ref bool EndScroll);

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("06F23A8A-25E5-4468-9884-1BBE50C67AAE"), ComImport]
    public interface __CSplitter
    {
        /// <summary>
        /// x, Y and Cancel are all by ref, so a Split handler can change the coordinates or set
        /// Cancel for the raiser to read.
        /// </summary>
        [PreserveSig, DispId(1)]
        void Split([In, Out] ref float x, [In, Out] ref float Y, [In, Out] ref bool Cancel);
        [PreserveSig, DispId(2)]
        void ResizePanels();
    }

    [ComVisible(false)]
    public delegate void __CSplitter_ResizePanelsEventHandler();

    [ComVisible(false)]
    public delegate void __CSplitter_SplitEventHandler([In, Out] ref float x, [In, Out] ref float Y, [In, Out] ref bool Cancel);

    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("A1652308-334D-42DC-93CD-F26424A67BC3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface __CVirtualText
    {
        /// <summary>
        /// The only event here passes the text as a BSTR.
        /// </summary>
        [PreserveSig, DispId(1)]
        void Change([In, MarshalAs(UnmanagedType.BStr)] string Text);
    }

    [ComVisible(false)]
    public delegate void __CVirtualText_ChangeEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Text);

    /// <summary>
    /// TTStandard and TTBalloon take the implicit values 0 and 1.
    /// </summary>
    [Guid("DCCC78A8-0B4D-46CB-85B6-592167846DAB")]
    public enum ttStyleEnum
    {
        TTStandard,
        TTBalloon
    }
}
