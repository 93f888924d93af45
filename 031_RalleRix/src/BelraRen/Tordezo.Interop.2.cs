/*
 * Declares managed views of COM interfaces so that .NET code can call components outside the
 * runtime. They cover designer objects, condition and action editors, control creation and
 * dragging, undo, security checks, and form and report display. Each interface's Guid must equal
 * the COM interface identifier, and each DispId is the dispatch identifier a call uses.
 * InternalCall means the runtime, not managed code, supplies every method body. Types pass between
 * the interfaces: _CUtils returns _IDesignerObject, which _ICondition, _IDesignerObjectHandler and
 * __CForm then take as an argument.
 */
namespace BelraRen {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using MSXML2;
    using EvmeVio;
    using RalleRix;
    using LormeVio;

    /// <summary>
    /// Interfaces without an InterfaceType attribute are treated by the runtime as dual, so member
    /// declaration order fixes their vtable slots; inserting, removing or reordering members shifts
    /// every later slot and breaks calls into the component.
    /// </summary>
    [ComImport, Guid("70743908-6418-4B75-AE7B-220169288C5E"), TypeLibType(0x10D0)]
    public interface _CSecurityHelper {
        /// <summary>
        /// SectionName and MemberName may be omitted, in which case the stated default, an empty
        /// string, is passed; DataObjectKey and Permission are always required.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool CheckAccessFromDataObjectKey([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [In, MarshalAs(UnmanagedType.BStr)] string Permission, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string SectionName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string MemberName);
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool CheckDataObjectAccessFromDesignerObject([In, MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In, MarshalAs(UnmanagedType.BStr)] string Permission);
    }

    [ComImport, Guid("74AC13C6-7E99-40F2-B706-6D3082A5AFCB"), TypeLibType(0x10D0)]
    public interface _CUtils {
        /// <summary>
        /// SortFields is marshaled both ways as a BSTR, so the component can replace the caller's
        /// string and the new value is read back after the call; UseForcedSort has no stated
        /// default, so an omitted argument arrives as false.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowSortDialog([In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string SortFields, [In, Optional] bool UseForcedSort);
        /// <summary>
        /// AutoRetry defaults to true when omitted; the returned interface pointer is wrapped as
        /// _IDesignerObject, the same type _ICondition.Evaluate and _IDesignerObjectHandler.Attach
        /// accept.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        _IDesignerObject LoadDesignerObject([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] DynaObjectType ObjectType, [In, Optional, DefaultParameterValue(true)] bool AutoRetry);
        /// <summary>
        /// Most arguments are optional: Modal defaults to false, LocatorID to 0 and ObjectType to
        /// DynaObjectType.dotForm. OpenMode is an in/out enum the component may overwrite, so pass
        /// a variable and re-read it afterwards. Parameters is marshaled as a VARIANT, so any
        /// COM-compatible value can travel through it.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowForm([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(false)] bool Modal, [In, Out, Optional, DefaultParameterValue(FormOpenModeEnum.fomDefault)] ref FormOpenModeEnum OpenMode, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int LocatorID, [In, Optional, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, Optional, DefaultParameterValue(DynaObjectType.dotForm)] DynaObjectType ObjectType, [In, Optional, MarshalAs(UnmanagedType.Interface)] CProperties Properties, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters);
        /// <summary>
        /// Criterias is optional with no stated default; the result comes back as a CReport
        /// interface pointer.
        /// </summary>
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CReport RunFrameworkReport([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias);
        /// <summary>
        /// PreviewReport and ShowPrintDialog both default to true, so a call giving only ObjectID
        /// passes true for each; UpdateUsageData has no stated default and goes as false when left
        /// out.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        bool PrintReport([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(true)] bool PreviewReport, [In, Optional, DefaultParameterValue(true)] bool ShowPrintDialog, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        _IDesignerObject GetDesignerObjectFromObjectType([In] DynaObjectType ObjectType);
    }

    [ComImport, Guid("5AF7F5D8-BB1E-4878-BAC5-F9E8F551BAD1"), TypeLibType(0x10D0)]
    public interface _IActionEditor {
        /// <summary>
        /// Both parameters are by reference, so the editor can hand back a different IAction or
        /// CProperties object. Because of IDispatchConstant, an omitted Properties argument is sent
        /// as a dispatch wrapper around null.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool Show([In, Out, MarshalAs(UnmanagedType.Interface)] ref IAction Action, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref CProperties Properties);
    }

    [ComImport, Guid("6241C3A3-FF4C-4919-9CCB-752DB1ACFE30"), TypeLibType(0x10D0)]
    public interface _ICondition {
        /// <summary>
        /// DesignerObject is passed by reference and may be replaced by the component. Properties
        /// and Section go out as null dispatch pointers when omitted, through IDispatchConstant.
        /// The outcome is an EvaluationResultEnum value rather than a plain bool.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        EvaluationResultEnum Evaluate([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IDesignerObject DesignerObject, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref CProperties Properties, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ISection Section);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref CProperties Properties);
    }

    [ComImport, Guid("47877C2C-EF73-4075-AED7-A3104671EA2D"), TypeLibType(0x10D0)]
    public interface _IConditionEditor {
        /// <summary>
        /// Follows the same pattern as _IActionEditor.Show but for ICondition: both arguments are
        /// in/out references, so read them back after the call returns.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool Show([In, Out, MarshalAs(UnmanagedType.Interface)] ref ICondition Condition, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref CProperties Properties);
    }

    [ComImport, Guid("3DAF10B6-EF66-46B0-986E-A8D2473E20C4"), TypeLibType(0x10D0)]
    public interface _IControlCreator {
        /// <summary>
        /// Left, Top, Width and Height default to 0, Name to an empty string and UseDefaultPosition
        /// to false; Container is an in/out reference marshaled as IDispatch, so the component may
        /// swap the caller's container object.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl CreateControl([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object Container, [In, Optional, DefaultParameterValue(0)] int Left, [In, Optional, DefaultParameterValue(0)] int Top, [In, Optional, DefaultParameterValue(0)] int Width, [In, Optional, DefaultParameterValue(0)] int Height, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional, DefaultParameterValue(false)] bool UseDefaultPosition);
    }

    [ComImport, Guid("FF19786E-1371-41F4-900D-243D037CC5E4"), TypeLibType(0x10D0)]
    public interface _IControlWrapper {
        /// <summary>
        /// Value is typed as object but marshaled as IDispatch, so whatever is passed must expose a
        /// dispatch interface.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        void AttachControl([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Value);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsDataBound();
    }

    [ComImport, Guid("927662E1-A0F4-4124-9BEC-BCA1FA837605"), TypeLibType(0x10D0)]
    public interface _IDesignerHelper {
        /// <summary>
        /// Key is an in/out BSTR defaulting to an empty string, so the component can write a key
        /// back into the caller's variable; LoadObject defaults to false.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool CreateDataObject([In, Optional, DefaultParameterValue(false)] bool LoadObject, [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Key);
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowAdvancedMenuLocationsEditor([In, Out, MarshalAs(UnmanagedType.Interface)] ref CMenuLocations MenuLocations);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool AllowPermissions();
        /// <summary>
        /// SupportedDataTypes, DataObject, Section and DetailSection are inputs only, while
        /// SelectedMember goes both ways and carries any updated value back. NumericOnly and
        /// DisplayFieldOnly default to false and AllowMemberEdition to true.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowDataBinding([In] DataTypeEnum SupportedDataTypes, [In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject, [In, MarshalAs(UnmanagedType.Interface)] ISection Section, [In, MarshalAs(UnmanagedType.BStr)] string DetailSection, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string SelectedMember, [In, Optional, DefaultParameterValue(false)] bool NumericOnly, [In, Optional, DefaultParameterValue(false)] bool DisplayFieldOnly, [In, Optional, DefaultParameterValue(true)] bool AllowMemberEdition);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        bool SaveEditSet([In, Optional, MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    [ComImport, Guid("5A767234-2F42-4685-A96E-CE1A57E601B4"), TypeLibType(0x10D0)]
    public interface _IDesignerObject {
        /// <summary>
        /// These read-only properties come before the methods, so in the dual layout their getters
        /// take the first slots after the IDispatch methods; unlike the methods below, they declare
        /// no DispId.
        /// </summary>
        string ID { get; }
        string Name { get; }
        string DataObjectID { get; }
        RalleRix.CMenuLocations MenuLocations { get; }
        EvmeVio.DynaObjectType ObjectType { get; }
        EvmeVio.ISection Section { get; }
        [DispId(0x6003001D), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsCustomized();
        [DispId(0x6003001E), MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateXMLContents();
        /// <summary>
        /// Both arguments are optional in/out references to MSXML2 DOM objects, so the call can
        /// receive an element and a document and hand back replacements for either.
        /// </summary>
        [DispId(0x6003001F), MethodImpl(MethodImplOptions.InternalCall)]
        void ReadAttributes([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMDocument2 Document);
        [DispId(0x60030020), MethodImpl(MethodImplOptions.InternalCall)]
        void WriteAttributes();
        [DispId(0x60030021), MethodImpl(MethodImplOptions.InternalCall)]
        bool Load();
        /// <summary>
        /// CheckCatalogHash defaults to false. HashCheckSuccess defaults to true and is written
        /// back by reference, so the caller reads it only after the call.
        /// </summary>
        [DispId(0x60030022), MethodImpl(MethodImplOptions.InternalCall)]
        bool LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(false)] bool CheckCatalogHash, [In, Out, Optional, DefaultParameterValue(true)] ref bool HashCheckSuccess);
        [DispId(0x60030023), MethodImpl(MethodImplOptions.InternalCall)]
        bool Save();
        [DispId(0x60030024), MethodImpl(MethodImplOptions.InternalCall)]
        void SetDefaultProperties();
        /// <summary>
        /// Gives no return value: the answer comes back through the by-reference Result, and
        /// AllowBeep can change the same way. C# needs both to be assigned variables before the
        /// call.
        /// </summary>
        [DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall)]
        void CanExecuteAction([In, MarshalAs(UnmanagedType.Interface)] IAction Action, [In] bool ForceExecutionOnNoRecord, [In, Out] ref bool AllowBeep, [In, Out] ref bool Result);
        [DispId(0x60030026), MethodImpl(MethodImplOptions.InternalCall)]
        void AddScriptObjects([In, MarshalAs(UnmanagedType.Interface)] CScriptObjects ScriptObjects);
        [DispId(0x60030027), MethodImpl(MethodImplOptions.InternalCall)]
        void Translate();
        [DispId(0x60030028), MethodImpl(MethodImplOptions.InternalCall)]
        void Terminate();
    }

    [ComImport, Guid("5FDD4C50-DB31-4394-8081-A40066C39CD9"), TypeLibType(0x10D0)]
    public interface _IDesignerObjectHandler {
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        void Attach([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] ISection Section);
    }

    [ComImport, Guid("31AFF8CA-E30E-460C-A4E9-C1ADF2D94356"), TypeLibType(0x10D0)]
    public interface _IDragHandler {
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        void AttachControl([In, Out, MarshalAs(UnmanagedType.Interface)] ref CControl Control);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void ReAttach();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        void Detach();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        void SelectControl([In] bool MultiSelection, [In] bool ActiveControl);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void UnselectControl();
        /// <summary>
        /// RaiseControlMoved defaults to true when omitted; position and size are plain ints with
        /// no defaults.
        /// </summary>
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveControl([In] int Left, [In] int Top, [In] int Width, [In] int Height, [In, Optional, DefaultParameterValue(true)] bool RaiseControlMoved);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseSelected([In, Optional, DefaultParameterValue(false)] bool ForceSelection);
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        void Refresh();
    }

    [ComImport, Guid("C13E51BD-CEDF-4FCE-B5D8-DD8D9F6D8876"), TypeLibType(0x10D0)]
    public interface _IRuntimeCtrlGen {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        void PerformRuntimeGeneration([In, MarshalAs(UnmanagedType.Interface)] CControl Control);
    }

    [ComImport, Guid("C9AF8091-99C8-4BB3-AF86-E026F6F935CA"), TypeLibType(0x10D0)]
    public interface _IUndo {
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        bool Redo();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        bool Undo();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool TakeUndoSnapShot();
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
    }

    /// <summary>
    /// InterfaceType(2) is ComInterfaceType.InterfaceIsIDispatch, so calls go only through
    /// IDispatch by DispId. Unlike the dual interfaces above, declaration order here does not set
    /// vtable slots.
    /// </summary>
    [ComImport, Guid("C5A5B503-CF1A-42FF-A444-7169C1D22C0C"), InterfaceType(2), TypeLibType(0x1090)]
    public interface __CDynaCoolBarEditor {
        [DispId(0x00000001), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void DisplayEventEditor([In, MarshalAs(UnmanagedType.Interface)] CEvent EventObject, [In, MarshalAs(UnmanagedType.Interface)] CParameters EventCustomParameters, [In, MarshalAs(UnmanagedType.Interface)] CActions ActionRepository);
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate hidden from COM; its parameter list repeats
    /// DisplayEventEditor's exactly, so a handler written against it matches that member's
    /// signature.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CDynaCoolBarEditor_DisplayEventEditorEventHandler([In, MarshalAs(UnmanagedType.Interface)] CEvent EventObject, [In, MarshalAs(UnmanagedType.Interface)] CParameters EventCustomParameters, [In, MarshalAs(UnmanagedType.Interface)] CActions ActionRepository);

    /// <summary>
    /// Also dispatch-only, with DispIds 1 and 2. Each member receives the _IDesignerObject involved
    /// together with either a CFormAdvFeature or a CFormAdvFeatures collection.
    /// </summary>
    [ComImport, Guid("180FB423-3E13-477B-A68A-B5396CD4CE0A"), InterfaceType(2), TypeLibType(0x1090)]
    public interface __CForm {
        [DispId(0x00000001), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void FormAdvFeatureExecute([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] CFormAdvFeature FormAdvFeature);
        [DispId(0x00000002), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void FormAdvFeaturesCreated([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] CFormAdvFeatures FormAdvancedFeatures);
    }
}
