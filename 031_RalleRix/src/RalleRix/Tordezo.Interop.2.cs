/*
 * Declares managed wrappers for three COM classes so that .NET code can create and call them. No
 * member has a body: each is an extern InternalCall that the runtime forwards to the registered
 * COM object whose CLSID is in the class's Guid attribute. Creating one with new activates that
 * COM class, and calls reach it through the interfaces the wrapper lists, because
 * ClassInterfaceType.None generates no class interface of its own. Strings cross as BSTRs, object
 * parameters marked Struct as VARIANTs, and DateTime values as OLE DATE values.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    /// <summary>
    /// FCanCreate marks the class as creatable, so new CDesignerObjectUtilsClass() builds a live
    /// COM instance. The DispIds below identify each member to IDispatch callers, so renumbering
    /// them would break late-bound calls.
    /// </summary>
    [Guid("A9C182FE-A39F-4991-84A2-B70EC4E79CDC"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CDesignerObjectUtilsClass : _CDesignerObjectUtils, CDesignerObjectUtils
    {
        /// <summary>
        /// Only ObjectID is required. OpenMode is an In/Out ref starting at fomDefault, so the
        /// callee can write a different mode back into the caller's variable. UpdateUsageData has
        /// no explicit default, so an omitted value arrives as false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)] // 0x60020000
        public virtual extern bool ShowForm([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(false)] bool Modal, [In, Out, Optional, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] ref EvmeVio.FormOpenModeEnum OpenMode, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int LocatorID, [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Optional, DefaultParameterValue(EvmeVio.DynaObjectType.dotForm)] EvmeVio.DynaObjectType ObjectType, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters);
        /// <summary>
        /// The result is marshalled as an IDispatch pointer, so callers get a late-bound object.
        /// Criterias is an empty string when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)] // 0x60020001
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object RunFrameworkReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string Criterias);
        /// <summary>
        /// Preview and the print dialog both default to true, so a bare PrintReport(id) call
        /// previews and prompts unless the caller passes false for each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)] // 0x60020002
        public virtual extern bool PrintReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(true)] bool PreviewReport, [In, Optional, DefaultParameterValue(true)] bool ShowPrintDialog, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Besides the bool result, the callee can hand values back through the xmlDocument and
        /// IsSystem refs, since both are marshalled in and out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)] // 0x60020003
        public virtual extern bool IsDesignerObjectCustomized([In, MarshalAs(UnmanagedType.BStr)] string XML, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 xmlDocument, [In, Out, Optional] ref bool IsSystem);
        /// <summary>
        /// Takes no input and reports only through its bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)] // 0x60020004
        public virtual extern bool ValidateExtensionModulesLicenses();
        /// <summary>
        /// Returns nothing, so a failing HRESULT reaches managed callers only as a thrown
        /// COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)] // 0x60020005
        public virtual extern void UpdateAddonToCurrentVersion();
        /// <summary>
        /// Both inputs and the result are BSTR strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)] // 0x60020006
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFieldValueFromDynaObjects([In, MarshalAs(UnmanagedType.BStr)] string FieldName, [In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
    }

    /// <summary>
    /// Implements eight interfaces, so an instance can be cast to any of them. Its members carry no
    /// DispId attributes and are bound through those interface declarations.
    /// </summary>
    [Guid("1067D23C-829B-49EB-A2FA-B9843A1E1EFA"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CDetailClass : _CDetail, CDetail, EvmeVio._ISectionConfig, _ISubSection, _IEventSource, EvmeVio._ISection, _IRecordsetInfo, EvmeVio._IDataSet
    {
        /// <summary>
        /// ID is optional and travels as a VARIANT, so it can carry a number or a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Locate([In, Optional, MarshalAs(UnmanagedType.Struct)] object ID);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void EndLocate();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool IsCustomized();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void AutoLoad();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void OpenRecordsetFromStream([In, MarshalAs(UnmanagedType.Interface)] ADODB.Stream Stream);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Add();
        /// <summary>
        /// The validation-error object is an optional In/Out ref that the callee may fill in when
        /// the result is false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Delete([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
        /// <summary>
        /// Each Move method reports its outcome only as a bool; EOF and Position below expose the
        /// cursor state.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool MovePrevious();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void Find([In, MarshalAs(UnmanagedType.BStr)] string Field, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Only OpenMode is required. Omitted arguments become an empty Criterias, ParentID 0, an
        /// empty CustomSelect, OpenOptions with value 0 and KeySetMode false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool OpenObject([In] EvmeVio.OpenModeEnum OpenMode, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int ParentID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomSelect, [In, Optional] EvmeVio.OpenOptionsEnum OpenOptions, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Optional, DefaultParameterValue(false)] bool KeySetMode);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void CloseObject();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Refresh();
        /// <summary>
        /// A bare Resync() call uses dsResyncAllValues with ResyncAll true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Resync([In, Optional, DefaultParameterValue(EvmeVio.DataSetResyncEnum.dsResyncAllValues)] EvmeVio.DataSetResyncEnum ResyncValues, [In, Optional, DefaultParameterValue(true)] bool ResyncAll);
        /// <summary>
        /// ID is optional and defaults to 0. The error ref works as in Delete.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Save([In, Optional] int ID, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Cancel();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool CancelUpdate();
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void Sort([In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Field);
        /// <summary>
        /// Unlike Save and Delete, DataValidationError is a required ref here, so callers must pass
        /// a variable even if it starts out null. CurrentOnly defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool Validate([In] bool Final, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In, Optional, DefaultParameterValue(false)] bool CurrentOnly);
        /// <summary>
        /// Conflicts is an In/Out ref, so the callee can return the conflict collection through the
        /// caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern bool ResolveConflicts([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.CConflicts Conflicts);
        /// <summary>
        /// This and the following properties except Position declare only a getter, so they are
        /// read-only from managed code.
        /// </summary>
        public virtual extern global::EvmeVio.SectionArea Area { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IDataSet DataSet { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMembers Members { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IPermissions Permissions { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMember RelationMember { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool EOF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Position is the only property with a setter, so assigning it is the direct way to move
        /// the cursor besides the Move methods.
        /// </summary>
        public virtual extern int Position { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern global::LormeVio.CProperties Properties { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISections Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IIndexes Indexes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Parent { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Open defaults to false through C# optional-parameter syntax rather than
        /// DefaultParameterValue.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.ISection SubSection(bool Open = false);
    }

    /// <summary>
    /// FCanCreate lets callers create this wrapper with new. Its four members follow the same
    /// DispId numbering as CDesignerObjectUtilsClass.
    /// </summary>
    [Guid("9029A3F0-9C32-47BF-B31F-99102AC8C133"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFeaturesClass : _CFeatures, CFeatures
    {
        /// <summary>
        /// The GUID arrives as a BSTR string rather than a System.Guid, and the COM DATE result is
        /// converted to a DateTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)] // 0x60020000
        public virtual extern DateTime GetExpirationDateFromGuid([In, MarshalAs(UnmanagedType.BStr)] string GUID);
        /// <summary>
        /// ExpirationDate is an optional In/Out ref, so besides the bool result the callee can
        /// write a date into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)] // 0x60020001
        public virtual extern bool IsPluginAccessLicensed([In, Out, Optional] ref DateTime ExpirationDate);
        /// <summary>
        /// Takes no arguments and answers only with a bool; IsDashBoardStandardLicensed below has
        /// the same shape.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)] // 0x60020002
        public virtual extern bool IsDashBoardProLicensed();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)] // 0x60020003
        public virtual extern bool IsDashBoardStandardLicensed();
    }
}
