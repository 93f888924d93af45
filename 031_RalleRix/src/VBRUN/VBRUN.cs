/*
 * Declares managed views of COM interfaces and enumerations for interop: the ComImport interfaces
 * let .NET code call existing COM objects through runtime wrappers, and the enums give names to
 * integer arguments and properties. Nothing here has a body, so behavior comes from the bound COM
 * objects and the marshaling attributes. Each interface Guid must match the registered identifier.
 * For IUnknown-based interfaces, method declaration order fixes the vtable slots, so neither the
 * Guid nor the order may change.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.Reflection;

namespace VBRUN
{
    /// <summary>
    /// As an IUnknown-based interface, each method maps to the vtable slot after IUnknown's in
    /// declaration order. Inserting, removing or reordering methods makes calls land in the wrong
    /// slot.
    /// </summary>
    [ComImport, Guid("6b121a05-45df-11d1-8907-00a0c9110049"), TypeLibType(TypeLibTypeFlags.FHidden), DefaultMember("GetDataMember"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPersistableDataProviderClassEvt
    {
        void Initialize();

        void Terminate();
        /// <summary>
        /// DataMember is a BSTR passed in and back out, so the callee may replace the caller's
        /// string. Data returns as an IDispatch pointer wrapped as object.
        /// </summary>
        void GetDataMember([MarshalAs(UnmanagedType.BStr), In, Out] ref string DataMember, [MarshalAs(UnmanagedType.IDispatch)] out object Data);
        void DataConnection([MarshalAs(UnmanagedType.BStr), In] string ConnectionString);
        void InitProperties();
        /// <summary>
        /// Passing PropBag by ref with In and Out lets the callee hand back a different interface
        /// pointer, which the marshaler writes into the caller's variable.
        /// </summary>
        void ReadProperties([MarshalAs(UnmanagedType.Interface), In, Out] ref PropertyBag PropBag);
        void WriteProperties([MarshalAs(UnmanagedType.Interface), In, Out] ref PropertyBag PropBag);
    }

    /// <summary>
    /// Same layout as IPersistableDataProviderClassEvt but without DataConnection, so
    /// InitProperties and the later methods sit one slot earlier. The two interfaces are not
    /// interchangeable.
    /// </summary>
    [ComImport, Guid("6b121a03-45df-11d1-8907-00a0c9110049"), TypeLibType(TypeLibTypeFlags.FHidden), DefaultMember("GetDataMember"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPersistableDataSourceClassEvt
    {
        void Initialize();

        void Terminate();
        void GetDataMember([MarshalAs(UnmanagedType.BStr), In, Out] ref string DataMember, [MarshalAs(UnmanagedType.IDispatch)] out object Data);
        void InitProperties();
        void ReadProperties([MarshalAs(UnmanagedType.Interface), In, Out] ref PropertyBag PropBag);
        void WriteProperties([MarshalAs(UnmanagedType.Interface), In, Out] ref PropertyBag PropBag);
    }

    [ComImport, Guid("27f56410-6161-11d1-946e-00a0c90f26f1"), TypeLibType(TypeLibTypeFlags.FHidden), DefaultMember("RetainProject"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IProjectControl
    {
        /// <summary>
        /// PreserveSig is not set, so the marshaler checks each HRESULT and turns a failure code
        /// into an exception. The bool results come from a trailing out parameter marshaled as
        /// VARIANT_BOOL.
        /// </summary>
        void RetainProject();
        void UnloadProject();
        bool IsRetained();
        bool IsPermanent();
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FHidden), Guid("E43FD401-8715-11D1-98E7-00A0C9702442"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVbeRuntimeHost
    {
        /// <summary>
        /// The Guid goes by reference, so the callee receives a pointer to it. The get_ prefix is
        /// part of the method name, not a C# property.
        /// </summary>
        void get_AppObject([In] ref Guid pguidTypeInfo, [MarshalAs(UnmanagedType.IDispatch)] out object ppdispAppObject);
    }

    /// <summary>
    /// Dual and dispatchable, so callers can bind through the vtable or late through IDispatch
    /// using the DispIds below.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), DefaultMember("ProgId"), Guid("8284B8A2-A8A8-11D1-A3D2-00A0C90AEA82")]
    public interface LicenseInfo
    {
        /// <summary>
        /// DispId 0 is the default value member, matching the DefaultMember attribute, so
        /// late-bound code that reads the object's value gets ProgId.
        /// </summary>
        [DispId(0)]
        string ProgId { [DispId(0)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1)]
        string LicenseKey { [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    [Guid("AD4EF4D0-FAC9-11CF-8425-00A0C9110056")]
    public enum LinkErrorConstants
    {
        vbWrongFormat = 1,
        vbDDESourceClosed = 6,
        vbTooManyLinks = 7,
        vbDataTransferFailed = 8
    }

    [Guid("1791AB32-2F5A-11CE-8259-00AA006138F9")]
    public enum LinkModeConstants
    {
        vbLinkNone = 0,
        /// <summary>
        /// TypeLibVar 0x40 is the hidden flag, which keeps vbLinkSource out of type-library
        /// browsing. It shares 1 with vbLinkAutomatic, so Enum.ToString on 1 may return either
        /// name.
        /// </summary>
        [TypeLibVar(0x40)]
        vbLinkSource = 1,
        vbLinkAutomatic = 1,
        vbLinkManual = 2,
        vbLinkNotify = 3
    }

    [Guid("AD4EF4EC-FAC9-11CF-8425-00A0C9110056")]
    public enum ListBoxConstants
    {
        vbListBoxStandard = 0,
        vbListBoxCheckbox = 1
    }

    [Guid("0F2F26F0-ED9E-11D0-A1BB-00A0C90F2731")]
    public enum LoadPictureColorConstants
    {
        /// <summary>
        /// With no explicit values the members count up from 0, vbLPDefault 0 through vbLPColor 3.
        /// Inserting or reordering a member shifts every later value.
        /// </summary>
        vbLPDefault,
        vbLPMonochrome,
        vbLPVGAColor,
        vbLPColor
    }

    [Guid("8D2DA731-ED9D-11D0-A1BB-00A0C90F2731")]
    public enum LoadPictureSizeConstants
    {
        /// <summary>
        /// Implicit values again: vbLPSmall is 0 and vbLPCustom is 4.
        /// </summary>
        vbLPSmall,
        vbLPLarge,
        vbLPSmallShell,
        vbLPLargeShell,
        vbLPCustom
    }

    [Guid("AD4EF4EA-FAC9-11CF-8425-00A0C9110056")]
    public enum LoadResConstants
    {
        vbResBitmap = 0,
        vbResIcon = 1,
        vbResCursor = 2
    }

    [Guid("C983C420-2128-11D0-9440-00A0C90F26F1")]
    public enum LogEventTypeConstants
    {
        vbLogEventTypeError = 1,
        vbLogEventTypeWarning = 2,
        vbLogEventTypeInformation = 4
    }

    [Guid("FD062850-343A-11D1-84FB-00A0C90DC8A9")]
    public enum LogModeConstants
    {
        /// <summary>
        /// Modes 0 to 3 use the low bits, while vbLogOverwrite and vbLogThreadID are separate bits
        /// that can be ORed onto a mode. For example, vbLogToFile | vbLogOverwrite is 0x12, or 18.
        /// With no Flags attribute, ToString prints such a combination as a number.
        /// </summary>
        vbLogAuto = 0,
        vbLogOff = 1,
        vbLogToFile = 2,
        vbLogToNT = 3,
        vbLogOverwrite = 0x10,
        vbLogThreadID = 0x20
    }

    [Guid("AD4EF4E6-FAC9-11CF-8425-00A0C9110056")]
    public enum MenuControlConstants
    {
        /// <summary>
        /// Alignment uses 0, 4 and 8 and the button uses 0 and 2, so one of each can be ORed:
        /// RightAlign | RightButton is 10. Left align and left button are both 0, so they apply
        /// when nothing is set.
        /// </summary>
        vbPopupMenuLeftAlign = 0,
        vbPopupMenuCenterAlign = 4,
        vbPopupMenuRightAlign = 8,
        vbPopupMenuLeftButton = 0,
        vbPopupMenuRightButton = 2
    }

    [Guid("AD4EF4C3-FAC9-11CF-8425-00A0C9110056")]
    public enum MouseButtonConstants
    {
        vbLeftButton = 1,
        vbRightButton = 2,
        vbMiddleButton = 4
    }

    [Guid("AD4EF4C9-FAC9-11CF-8425-00A0C9110056")]
    public enum MultiSelectConstants
    {
        vbMultiSelectNone = 0,
        vbMultiSelectSimple = 1,
        vbMultiSelectExtended = 2
    }

    [Guid("AD4EF4E5-FAC9-11CF-8425-00A0C9110056")]
    public enum OLEContainerConstants
    {
        /// <summary>
        /// Several independent constant groups share this enum, so many names have equal values;
        /// vbOLELinked, vbOLEAutomatic and vbOLESizeClip are all 0. A value alone does not show its
        /// group, and converting it to a name may pick any match.
        /// </summary>
        vbOLELinked = 0x0,
        vbOLEEmbedded = 0x1,
        vbOLENone = 0x3,
        vbOLEEither = 0x2,
        vbOLEAutomatic = 0x0,
        vbOLEFrozen = 0x1,
        vbOLEManual = 0x2,
        vbOLEActivateManual = 0x0,
        vbOLEActivateGetFocus = 0x1,
        vbOLEActivateDoubleclick = 0x2,
        vbOLEActivateAuto = 0x3,
        vbOLESizeClip = 0x0,
        vbOLESizeStretch = 0x1,
        vbOLESizeAutoSize = 0x2,
        vbOLESizeZoom = 0x3,
        vbOLEDisplayContent = 0x0,
        vbOLEDisplayIcon = 0x1,
        vbOLEChanged = 0x0,
        vbOLESaved = 0x1,
        vbOLEClosed = 0x2,
        vbOLERenamed = 0x3,
        vbOLEPrimary = 0x0,
        /// <summary>
        /// The verb values run from -1 down to -6, so none collides with the non-negative members
        /// of the other groups.
        /// </summary>
        vbOLEShow = -1,
        vbOLEOpen = -2,
        vbOLEHide = -3,
        vbOLEUIActivate = -4,
        vbOLEInPlaceActivate = -5,
        vbOLEDiscardUndoState = -6,
        /// <summary>
        /// These are bit values, so grayed plus checked is 0x9.
        /// </summary>
        vbOLEFlagGrayed = 0x1,
        vbOLEFlagDisabled = 0x2,
        vbOLEFlagChecked = 0x8,
        vbOLEFlagSeparator = 0x800,
        vbOLEMiscFlagMemStorage = 0x1,
        vbOLEMiscFlagDisableInPlace = 0x2
    }

    [Guid("AD4EF4D6-FAC9-11CF-8425-00A0C9110056")]
    public enum OLEDragConstants
    {
        vbOLEDragManual = 0,
        vbOLEDragAutomatic = 1
    }

    [Guid("AD4EF4D7-FAC9-11CF-8425-00A0C9110056")]
    public enum OLEDropConstants
    {
        vbOLEDropNone = 0,
        vbOLEDropManual = 1,
        vbOLEDropAutomatic = 2
    }

    [Guid("AD4EF4D5-FAC9-11CF-8425-00A0C9110056")]
    public enum OLEDropEffectConstants
    {
        vbDropEffectNone = 0,
        vbDropEffectCopy = 1,
        vbDropEffectMove = 2,
        /// <summary>
        /// unchecked is required because 0x80000000 exceeds int.MaxValue. The cast keeps the bit
        /// pattern, giving int.MinValue, -2147483648. ORed with vbDropEffectCopy it yields
        /// -2147483647.
        /// </summary>
        vbDropEffectScroll = unchecked((int)0x80000000)
    }

    [Guid("AD4EF4D1-FAC9-11CF-8425-00A0C9110056")]
    public enum OldLinkModeConstants
    {
        /// <summary>
        /// vbHot and vbServer are both 1, so the value cannot tell them apart.
        /// </summary>
        vbHot = 1,
        vbServer = 1,
        vbCold = 2
    }

    [Guid("531AFF40-D9E9-11CF-B307-00A0C90AEA82")]
    public enum PaletteModeConstants
    {
        vbPaletteModeHalftone = 0,
        vbPaletteModeUseZOrder = 1,
        vbPaletteModeCustom = 2,
        vbPaletteModeContainer = 3,
        vbPaletteModeNone = 4,
        vbPaletteModeObject = 5
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("bE8F9800-2AAA-11CF-AD67-00AA00614F3E")]
    public interface ParentControls : IEnumerable
    {
        /// <summary>
        /// Items come back as IDispatch pointers wrapped as object, looked up by a 32-bit index.
        /// </summary>
        [DispId(0)]
        object this[[In] int index] { [DispId(0)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(1)]
        int Count { [DispId(1)] get; }
        /// <summary>
        /// Get and set share DispId 2 because a COM property read and write use one dispatch
        /// identifier.
        /// </summary>
        [DispId(2)]
        ParentControlsType ParentControlsType { [DispId(2)] get; [param: In] [DispId(2)] set; }
        /// <summary>
        /// DispId -4 is the standard new-enumerator identifier. The custom marshaler turns the
        /// returned IEnumVARIANT into a managed IEnumerator so foreach works. new hides
        /// IEnumerable.GetEnumerator, so calls through this interface bind to this marshaled
        /// declaration.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [Guid("73007F01-3D85-11D0-9469-00A0C91110ED")]
    public enum ParentControlsType
    {
        vbNoExtender = 0,
        vbExtender = 1
    }

    [Guid("AD4EF4C7-FAC9-11CF-8425-00A0C9110056")]
    public enum PictureTypeConstants
    {
        vbPicTypeNone = 0,
        vbPicTypeBitmap = 1,
        vbPicTypeMetafile = 2,
        vbPicTypeIcon = 3,
        vbPicTypeEMetafile = 4
    }
}
