/*
 * Declares managed wrappers for a COM designer and form component. Each class is marked ComImport
 * and carries a GUID, so constructing one creates the COM object, and the runtime forwards its
 * extern InternalCall members to that object; there are no managed bodies. Designer objects link
 * the classes: CUtilsClass loads or looks one up and returns an _IDesignerObject, which
 * IConditionClass.Evaluate and IDesignerObjectHandlerClass.Attach then take. The enums fix the
 * integer values that cross the COM boundary. Strings are marshaled as BSTRs and interface
 * arguments as COM interface pointers, and parameters marked both In and Out are sent and then
 * copied back after the call.
 */
namespace BelraRen
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using stdole;
	
	
	/// <summary>
	/// Creatable wrapper whose two methods answer permission checks with a bool computed by the
	/// component. FCanCreate flags the coclass as creatable, and ClassInterfaceType.None means no
	/// class interface is generated, so members are reached through the implemented interfaces.
	/// </summary>
	[ComImportAttribute()]
	[GuidAttribute("803050C1-EE06-47B2-9250-C918DE48B658")]
	[TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	public class CSecurityHelperClass : _CSecurityHelper, CSecurityHelper 
	{
		/// <summary>
		/// The DispId must match the component's type library for late-bound calls. SectionName and
		/// MemberName default to empty strings, so C# callers may omit them and the compiler
		/// supplies those defaults; how they are interpreted is decided inside the component.
		/// </summary>
		[DispIdAttribute(1610809344)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool CheckAccessFromDataObjectKey([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string DataObjectKey, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string Permission, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string SectionName= "", [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string MemberName= "");
		
		/// <summary>
		/// Takes a designer object ID instead of a data object key. Both strings are required, and
		/// its DispId follows the previous method's by one.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809345)]
		public virtual extern bool CheckDataObjectAccessFromDesignerObject([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string DesignerObjectID, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string Permission);
	}
	
	/// <summary>
	/// Implements _IUndo in addition to its own pair of interfaces, so the same COM object can be
	/// handed to code that only knows _IUndo.
	/// </summary>
	[GuidAttribute("AF096EF0-E0BF-42C4-9C74-8E84F47644E2"), ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
	public class CUndoControlClass : _CUndoControl, CUndoControl, _IUndo
	{
        /// <summary>
        /// None of the four undo members carries a DispIdAttribute, unlike the other wrappers in
        /// this namespace. Calls bind through the implemented interfaces, and each bool is whatever
        /// the component reports.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Redo();

        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Undo();

        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool TakeUndoSnapShot();

        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
    }
	
	/// <summary>
	/// The DispIds on this class run from 1610809344 to 1610809351 but skip 1610809347 and
	/// 1610809350. Each value must stay paired with its method, as the type library defines it.
	/// </summary>
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("C200DF31-2E81-443C-8B22-A733B76D1D2D")]
	[TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
	public class CUtilsClass : _CUtils, CUtils 
	{
		/// <summary>
		/// SortFields is In and Out: its current text goes in, and the string the dialog leaves is
		/// copied back into the caller's variable. UseForcedSort has no stated default, so when it
		/// is omitted the compiler passes false.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809344)]
		public virtual extern bool ShowSortDialog([InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] EvmeVio.ISection Section, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)][OutAttribute()] ref string SortFields, [InAttribute()][Optional()] bool UseForcedSort);
		
		/// <summary>
		/// Returns the designer object as a COM interface pointer. AutoRetry defaults to true, and
		/// ObjectType is an enum value from another interop namespace.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809345)]
		[return: MarshalAsAttribute(UnmanagedType.Interface)]
		public virtual extern _IDesignerObject LoadDesignerObject([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ObjectID, [InAttribute()] EvmeVio.DynaObjectType ObjectType, [InAttribute()] bool AutoRetry= true);
		
		/// <summary>
		/// Only ObjectID is required. OpenMode is passed by reference with fomDefault as its
		/// declared default, so the mode the component settles on can come back through it.
		/// Parameters is marshaled as a VARIANT, so any COM-compatible value can be passed. Modal
		/// defaults to false, LocatorID to 0 and ObjectType to dotForm.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809346)]
		public virtual extern bool ShowForm([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ObjectID, [InAttribute()][Optional()][DefaultParameterValueAttribute(false)] bool Modal, [InAttribute()][OutAttribute()][Optional()][DefaultParameterValueAttribute(EvmeVio.FormOpenModeEnum.fomDefault)] ref EvmeVio.FormOpenModeEnum OpenMode, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.BStr)] string Criterias, [InAttribute()][Optional()][DefaultParameterValueAttribute(0)] int LocatorID, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)] EvmeVio.ISection Section, [InAttribute()][Optional()][DefaultParameterValueAttribute(EvmeVio.DynaObjectType.dotForm)] EvmeVio.DynaObjectType ObjectType, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)] LormeVio.CProperties Properties, [InAttribute()][Optional()] bool UpdateUsageData, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Struct)] object Parameters);
		
		/// <summary>
		/// Returns a CReport interface, not a bool. Criterias is an optional BSTR.
		/// </summary>
		[DispIdAttribute(1610809348)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return: MarshalAsAttribute(UnmanagedType.Interface)]
		public virtual extern CReport RunFrameworkReport([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ObjectID, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.BStr)] string Criterias);
		
		/// <summary>
		/// PreviewReport and ShowPrintDialog both default to true. UpdateUsageData has no stated
		/// default, so omitting it passes false.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809349)]
		public virtual extern bool PrintReport([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ObjectID, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.BStr)] string Criterias, [InAttribute()][Optional()][DefaultParameterValueAttribute(true)] bool PreviewReport, [InAttribute()][Optional()][DefaultParameterValueAttribute(true)] bool ShowPrintDialog, [InAttribute()][Optional()] bool UpdateUsageData, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)] LormeVio.CProperties Properties);
		
		/// <summary>
		/// Looks up a designer object from its type alone and returns the same _IDesignerObject
		/// interface that LoadDesignerObject produces.
		/// </summary>
		[DispIdAttribute(1610809351)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return: MarshalAsAttribute(UnmanagedType.Interface)]
		public virtual extern _IDesignerObject GetDesignerObjectFromObjectType([InAttribute()] EvmeVio.DynaObjectType ObjectType);
	}
	
	/// <summary>
	/// Like every enum here, it carries a GUID and its members have explicit values, because the
	/// integers themselves are what cross the COM boundary. Renumbering a member would change what
	/// the component receives.
	/// </summary>
	[GuidAttribute("B029B88E-9184-4EDF-B10B-36A1CE2EAF39")]
	public enum CustomMode
	{
		
		cmStandard = 0,
		
		cmAutoGenerated = 1,
	}
	
	/// <summary>
	/// Values run without gaps from 0 to 6.
	/// </summary>
	[GuidAttribute("9FF7E9DE-943E-40FE-B61B-625710AF45DC")]
	public enum DesignerCommandLineActionEnum
	{
		
		dclaOpenObject = 0,
		
		dclaCreateObject = 1,
		
		dclaAutoConnect = 2,
		
		dclaShowFormWizard = 3,

		dclaShowReportWizard = 4,

		dclaImportObject = 5,

		dclaCreateSystemTemplate = 6,
	}
	
	/// <summary>
	/// The three modes are 0, 1 and 2, so default(DesignerObjectEditMode) is doemAdd.
	/// </summary>
	[GuidAttribute("9C48CA94-2A9B-4ED7-9EB9-19D42572696D")]
	public enum DesignerObjectEditMode
	{
		
		doemAdd = 0,
		
		doemEdit = 1,
		
		doemImport = 2,
	}
	
	/// <summary>
	/// These are not bit flags, because each combination has its own ordinal. For example,
	/// daTopLeft is 6, while daTop | daLeft gives 2 | 3 = 3, which is daLeft. Combining members
	/// with bitwise OR therefore yields the wrong anchor.
	/// </summary>
	[GuidAttribute("7C54BAF2-BDCF-42D9-A24C-4AB37C544ADE")]
	public enum DynaAnchor
	{
		
		daNone = 0,
		
		daTopBottomLeftRight = 1,
		
		daTop = 2,
		
		daLeft = 3,
		
		daRight = 4,
		
		daBottom = 5,
		
		daTopLeft = 6,
		
		daTopRight = 7,
		
		daTopBottom = 8,
		
		daTopLeftRight = 9,
		
		daTopBottomLeft = 10,
		
		daTopBottomRight = 11,
		
		daLeftRight = 12,
		
		daBottomRight = 13,
		
		daBottomLeft = 14,
		
		daBottomLeftRight = 15,
	}
	
	/// <summary>
	/// The numbering skips 17 and 18, so casting those integers yields unnamed values. dctUnknown
	/// is 4, in the middle of the list rather than at either end.
	/// </summary>
	[GuidAttribute("4324C594-CF33-42A1-B758-7DA31C3A6463")]
	public enum DynaControlType
	{
		
		dctCombo = 0,
		
		dctGrid = 1,
		
		dctLabel = 2,
		
		dctTextBox = 3,
		
		dctUnknown = 4,
		
		dctToolbar = 5,
		
		dctCommand = 6,
		
		dctBox = 7,
		
		dctCheck = 8,
		
		dctCircle = 9,
		
		dctDTPicker = 10,
		
		dctFrame = 11,
		
		dctLine = 12,
		
		dctOption = 13,
		
		dctPicture = 14,
		
		dctDropdownList = 15,
		
		dctDynasense = 16,
		
		/// <summary>
		/// Members from here to dctARSection (19 to 31) share the AR prefix and form a contiguous
		/// block. dctTabStrip resumes at 32.
		/// </summary>
		dctARLabel = 19,
		
		dctARField = 20,
		
		dctARFrame = 21,
		
		dctARCheckBox = 22,
		
		dctARPicture = 23,
		
		dctARLine = 24,
		
		dctARBox = 25,
		
		dctARRichEdit = 26,
		
		dctARSubReport = 27,
		
		dctARPageBreak = 28,
		
		dctAROLEObject = 29,
		
		dctARBarCode = 30,
		
		dctARSection = 31,
		
		dctTabStrip = 32,
		
		dctRichEdit = 33,
		
		dctMemo = 34,
		
		dctMaskEdit = 35,
		
		dctHeatCheck = 36,
		
		dctHeatAttach = 37,
		
		dctDynaCoolBar = 38,
		
		dctACTextBox = 39,
		
		dctUDText = 40,
		
		dctSchedule = 41,
		
		dctDynalPanel = 42,
		
		dctCheckPic = 43,
		
		dctDynaStatusBar = 44,
		
		dctImageList = 45,
		
		dctTimer = 46,
	}
	
	/// <summary>
	/// esmNone is 0, so an unset EditSetMode field reads as esmNone.
	/// </summary>
	[GuidAttribute("37DA4695-30F0-4CF3-A721-5CFE285C7F81")]
	public enum EditSetMode
	{
		
		esmNone = 0,
		
		esmOpen = 1,
		
		esmFull = 2,
		
		esmQuick = 3,
	}
	
	/// <summary>
	/// A three-state result returned by IConditionClass.Evaluate. Because erError is 2, casting the
	/// value to a bool-like 0/1 check would treat an error as true, so compare against the named
	/// members.
	/// </summary>
	[GuidAttribute("318AC87D-C96F-47F6-97ED-EFDCBA9DF54E")]
	public enum EvaluationResultEnum
	{
		
		erFalse = 0,
		
		erTrue = 1,
		
		erError = 2,
	}
	
	/// <summary>
	/// Event codes start at 101, not 0, so default(FormEvents) names no member.
	/// </summary>
	[GuidAttribute("10E27AD3-2146-406A-8042-B5EC690344CF")]
	public enum FormEvents
	{
		
		feLoad = 101,
		
		feResize = 102,
		
		feShow = 103,
		
		feHide = 104,
		
		feKeyDown = 105,
		
		feActivate = 106,
	}
	
	/// <summary>
	/// Starts at 1 with no zero member, so a default-initialized FormProperties value matches none
	/// of the named properties.
	/// </summary>
	[GuidAttribute("34E6039C-E8DF-446C-B097-BB08558E8E3D")]
	public enum FormProperties
	{
		
		fpAppendPositionToTitle = 1,
		
		fpUseAccelerators = 2,
		
		fpSizable = 3,
		
		fpAppendSearchTitleToTitle = 4,
		
		fpDisableClose = 5,
	}
	
	/// <summary>
	/// fsDefault is 2, not 0, so default(FormSize) is fsAutomatic rather than fsDefault.
	/// </summary>
	[GuidAttribute("A7CF49EE-610D-4A41-9454-AE65A65D4AAF")]
	public enum FormSize
	{
		
		fsAutomatic = 0,
		
		fsSmall = 1,
		
		fsDefault = 2,
		
		fsLarge = 3,
	}
	
	/// <summary>
	/// fsNormal is 0 and is the value of an uninitialized field. The other three states are 1 to 3.
	/// </summary>
	[GuidAttribute("A36D76FC-E584-4CF8-BF7E-0A761F510D51")]
	public enum FormStateEnum
	{
		
		fsNormal = 0,
		
		fsNoRecord = 1,
		
		fsBlocking = 2,
		
		fsLock = 3,
	}
	
	/// <summary>
	/// hiNone is 0. Values 1 to 8 follow the names clockwise from the top-left corner, ending at
	/// hiLeft.
	/// </summary>
	[GuidAttribute("5F26077B-1FEF-4DAD-A5EA-8244DEBF9EA8")]
	public enum HandleIndex
	{
		
		hiNone = 0,
		
		hiTopLeft = 1,
		
		hiTop = 2,
		
		hiTopRight = 3,
		
		hiRight = 4,
		
		hiBottomRight = 5,
		
		hiBottom = 6,
		
		hiBottomLeft = 7,
		
		hiLeft = 8,
	}
	
	/// <summary>
	/// Non-creatable wrapper (no FCanCreate flag). Instances come from the component rather than
	/// from constructing this class directly.
	/// </summary>
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("86C48081-7039-4A8A-B77D-0F08A748D845")]
	public class IActionEditorClass : _IActionEditor, IActionEditor 
	{
		/// <summary>
		/// Action is passed in and out by reference, so after the call the caller's variable can
		/// hold a different IAction. Properties is optional, and IDispatchConstant marks its
		/// default as a null dispatch constant.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809344)]
		public virtual extern bool Show([InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] ref RalleRix.IAction Action, [InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)][IDispatchConstantAttribute()] ref LormeVio.CProperties Properties);
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("C414A93A-3BC5-446E-A06A-9DA270C3ECDA")]
	public class IConditionClass : _ICondition, ICondition 
	{
		/// <summary>
		/// DesignerObject is In and Out, so the caller's reference can be replaced. Section is
		/// input only. The result distinguishes error from false through EvaluationResultEnum.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809350)]
		public virtual extern EvaluationResultEnum Evaluate([InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] ref _IDesignerObject DesignerObject, [InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)][IDispatchConstantAttribute()] ref LormeVio.CProperties Properties, [InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)][IDispatchConstantAttribute()] EvmeVio.ISection Section);
		
		/// <summary>
		/// Properties is the only argument; it is optional and passed by reference, so any
		/// properties the editor changes come back to the caller.
		/// </summary>
		[DispIdAttribute(1610809351)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)][IDispatchConstantAttribute()] ref LormeVio.CProperties Properties);
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("5767EE8C-5800-4FFB-B633-C583806DA7A7")]
	public class IConditionEditorClass : _IConditionEditor, IConditionEditor 
	{
		/// <summary>
		/// Mirrors IActionEditorClass.Show, but for an ICondition. The condition is passed by
		/// reference, so the edited or replaced condition returns through the same variable.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809344)]
		public virtual extern bool Show([InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] ref ICondition Condition, [InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)][IDispatchConstantAttribute()] ref LormeVio.CProperties Properties);
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("D4CACCF8-4FC0-446F-94B9-7A67527729C0")]
	public class IControlCreatorClass : _IControlCreator, IControlCreator 
	{
		/// <summary>
		/// Returns a CControl interface. ProgID is required. Container travels as an IDispatch by
		/// reference. Left, Top, Width and Height default to 0, Name to an empty string and
		/// UseDefaultPosition to false.
		/// </summary>
		[DispIdAttribute(1610809344)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[return: MarshalAsAttribute(UnmanagedType.Interface)]
		public virtual extern CControl CreateControl([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ProgID, [InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.IDispatch)] ref object Container, [InAttribute()] int Left= 0, [InAttribute()] int Top= 0, [InAttribute()] int Width= 0, [InAttribute()] int Height= 0, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string Name= "", [InAttribute()] bool UseDefaultPosition= false);
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("E45B2A32-2FD9-4358-91DF-69BD25BB9926")]
	public class IControlWrapperClass : _IControlWrapper, IControlWrapper 
	{
		/// <summary>
		/// The control is marshaled as IDispatch and passed by reference, so the wrapper may hand
		/// back a different object in the same variable.
		/// </summary>
		[DispIdAttribute(1610809345)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern void AttachControl([InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.IDispatch)] ref object Value);
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809346)]
		public virtual extern bool IsDataBound();
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("42B00C00-A570-485D-9018-F8A0BAE80688")]
	public class IDesignerHelperClass : _IDesignerHelper, IDesignerHelper 
	{
		/// <summary>
		/// Both arguments are optional. Key is In and Out with an empty-string default, so the key
		/// of the data object can come back through it.
		/// </summary>
		[DispIdAttribute(1610809344)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool CreateDataObject([InAttribute()][Optional()][DefaultParameterValueAttribute(false)] bool LoadObject, [InAttribute()][OutAttribute()][Optional()][DefaultParameterValueAttribute("")][MarshalAsAttribute(UnmanagedType.BStr)] ref string Key);
		
		/// <summary>
		/// MenuLocations is passed by reference and may be replaced by the edited collection.
		/// </summary>
		[DispIdAttribute(1610809345)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowAdvancedMenuLocationsEditor([InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] ref RalleRix.CMenuLocations MenuLocations);
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809346)]
		public virtual extern bool AllowPermissions();
		
		/// <summary>
		/// SelectedMember is In and Out and carries the chosen member back. NumericOnly and
		/// DisplayFieldOnly default to false, while AllowMemberEdition defaults to true.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809347)]
		public virtual extern bool ShowDataBinding([InAttribute()] EvmeVio.DataTypeEnum SupportedDataTypes, [InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] RalleRix.CDataObject DataObject, [InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] EvmeVio.ISection Section, [InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string DetailSection, [InAttribute()][OutAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] ref string SelectedMember, [InAttribute()] bool NumericOnly= false, [InAttribute()] bool DisplayFieldOnly= false, [InAttribute()] bool AllowMemberEdition= true);
		
		/// <summary>
		/// FileName is optional. It is an untyped BSTR and is passed straight to the component.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809348)]
		public virtual extern bool SaveEditSet([InAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.BStr)] string FileName);
	}
	
	/// <summary>
	/// Implements _IDesignerObject, the interface that CUtilsClass returns and that
	/// IConditionClass.Evaluate and IDesignerObjectHandlerClass.Attach accept.
	/// </summary>
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("3252B63C-83F8-4D83-8309-D12ACB4E09B2")]
	public class IDesignerObjectClass : _IDesignerObject, IDesignerObject 
	{
		/// <summary>
		/// This and the next five properties have getters only and no DispIdAttribute, so they are
		/// read-only from managed code and bound through the interface.
		/// </summary>
		public virtual extern string ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern string DataObjectID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern RalleRix.CMenuLocations MenuLocations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern EvmeVio.DynaObjectType ObjectType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		[DispIdAttribute(1610809373)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool IsCustomized();
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809374)]
		public virtual extern void UpdateXMLContents();
		
		/// <summary>
		/// Both DOM arguments are optional and passed by reference, so the element and document the
		/// caller supplies can be replaced on return.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809375)]
		public virtual extern void ReadAttributes([InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [InAttribute()][OutAttribute()][Optional()][MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document);
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809376)]
		public virtual extern void WriteAttributes();
		
		[DispIdAttribute(1610809377)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool Load();
		
		/// <summary>
		/// CheckCatalogHash defaults to false. HashCheckSuccess is In and Out with a default of
		/// true, so the outcome of the hash check comes back through it separately from the bool
		/// return.
		/// </summary>
		[DispIdAttribute(1610809378)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern bool LoadFromFile([InAttribute()][MarshalAsAttribute(UnmanagedType.BStr)] string ObjectID, [InAttribute()][Optional()][DefaultParameterValueAttribute(false)] bool CheckCatalogHash, [InAttribute()][OutAttribute()][Optional()][DefaultParameterValueAttribute(true)] ref bool HashCheckSuccess);
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809379)]
		public virtual extern bool Save();
		
		[DispIdAttribute(1610809380)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern void SetDefaultProperties();
		
		/// <summary>
		/// Returns nothing directly. The decision comes back through Result, and AllowBeep is also
		/// written back, so callers must read both ref variables after the call.
		/// </summary>
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809381)]
		public virtual extern void CanExecuteAction([InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] RalleRix.IAction Action, [InAttribute()] bool ForceExecutionOnNoRecord, [InAttribute()][OutAttribute()] ref bool AllowBeep, [InAttribute()][OutAttribute()] ref bool Result);
		
		[DispIdAttribute(1610809382)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern void AddScriptObjects([InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] CScriptObjects ScriptObjects);
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809383)]
		public virtual extern void Translate();
		
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		[DispIdAttribute(1610809384)]
		public virtual extern void Terminate();
	}
	
	[ComImportAttribute()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[GuidAttribute("9A86FABC-8EBB-444F-935C-27BCD9791A89")]
	public class IDesignerObjectHandlerClass : _IDesignerObjectHandler, IDesignerObjectHandler 
	{
		/// <summary>
		/// Binds a handler to a designer object together with a section. Both are passed as
		/// input-only interface pointers.
		/// </summary>
		[DispIdAttribute(1610809345)]
		[MethodImplAttribute(MethodImplOptions.InternalCall)]
		public virtual extern void Attach([InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [InAttribute()][MarshalAsAttribute(UnmanagedType.Interface)] EvmeVio.ISection Section);
	}
}
