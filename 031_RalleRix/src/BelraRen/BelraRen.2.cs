/*
 * Declares three COM-imported interfaces so managed code can call members implemented by an
 * external COM component. None of the members has a managed body, so the runtime routes every call
 * through COM. It marshals strings as BSTRs and object references as COM interface pointers. The
 * Guid on each interface is the interface ID requested when a COM object is cast to it, and the
 * declaration order fixes the slot each call uses, so members must not be reordered, added or
 * removed unless the component's interface changes the same way. Several members take by-reference
 * flags that the callee writes back, which is how cancel and result states return to the caller.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace BelraRen
{
	/// <summary>
	/// The Guid must equal the interface ID the component implements; with a different value,
	/// casting a COM object to this type fails.
	/// </summary>
	[Guid("9A1CB8AF-8885-40F6-BF0E-2FE8A316AA7B")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CExtendedCtrlProp
	{
		/// <summary>
		/// The return type is a class, but it is marshalled as an interface pointer, so the caller
		/// receives a wrapper around the COM object that the component creates.
		/// </summary>
		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CExtendedCtrlProp GetClone();

		/// <summary>
		/// Culture may be omitted; the component alone decides which culture applies when none is
		/// passed.
		/// </summary>
		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetPropertyValue([Optional][MarshalAs(UnmanagedType.Interface)][In] LormeVio.ICulture Culture);

		/// <summary>
		/// Both arguments cross as BSTRs, and the boolean result reports whether the component
		/// accepted the value.
		/// </summary>
		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool SetPropertyValue([MarshalAs(UnmanagedType.BStr)][In] string Value, [MarshalAs(UnmanagedType.BStr)][In] string LCID = "");
	}

	[Guid("D53DFFBE-1918-415A-93E5-B7F30D80C6FC")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CForm
	{
		/// <summary>
		/// The getter and setter share one DispId, so late-bound callers see them as a single
		/// Section property; SpecialName marks both as accessor methods.
		/// </summary>
		[DispId(1745027122)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		EvmeVio.ISection get_Section();

		/// <summary>
		/// The setter accepts any IDispatch object, while the getter hands back a typed ISection,
		/// so the two sides are not symmetric.
		/// </summary>
		[DispId(1745027122)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		void set_Section([MarshalAs(UnmanagedType.IDispatch)][In] object p0);

		[DispId(1745027110)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		RalleRix.IVBContainer get_Form();

		/// <summary>
		/// The container is passed by reference, so the callee can replace the caller's variable.
		/// </summary>
		[DispId(1745027110)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		void set_Form([MarshalAs(UnmanagedType.Interface)][In][Out] ref RalleRix.IVBContainer p0);

		/// <summary>
		/// IncludeSubMembersOnly defaults to false at the call site when omitted; the matching
		/// controls return in a VBA Collection.
		/// </summary>
		[DispId(1610809447)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VBA.Collection GetControlsFromDataField([MarshalAs(UnmanagedType.BStr)][In] string MemberName, [In] bool AddDataBoundInterface, [In] bool IncludeSubMembersOnly = false);

		[DispId(1610809448)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool FindFormAction([MarshalAs(UnmanagedType.BStr)][In] string Name);

		[DispId(1610809449)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void UpdateGrids([Optional][MarshalAs(UnmanagedType.Interface)][In] CControl RelatedControl);

		[DispId(1610809450)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void UpdateFormActionName([MarshalAs(UnmanagedType.BStr)][In] string OldName, [MarshalAs(UnmanagedType.BStr)][In] string NewName);

		[DispId(1610809451)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveFormAction([MarshalAs(UnmanagedType.BStr)][In] string Name);

		[DispId(1610809453)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ApplyTabIndex();

		/// <summary>
		/// Every argument is optional, and Parameters is marshalled as a VARIANT, so any value COM
		/// can represent may be passed. Parent and Section are interface pointers.
		/// </summary>
		[DispId(1610809467)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Show([Optional][DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)][In] EvmeVio.FormOpenModeEnum OpenMode, [Optional][DefaultParameterValue(false)][In] bool Modal, [Optional][MarshalAs(UnmanagedType.BStr)][In] string Criterias, [Optional][In] int LocatorID, [Optional][MarshalAs(UnmanagedType.Interface)][In] LormeVio.CProperties Properties, [Optional][MarshalAs(UnmanagedType.Interface)][In] CForm Parent, [Optional][MarshalAs(UnmanagedType.Interface)][In] EvmeVio.ISection Section, [Optional][MarshalAs(UnmanagedType.Struct)][In] object Parameters);

		/// <summary>
		/// The event parameters are passed by reference, so the caller's reference may change after
		/// the call returns.
		/// </summary>
		[DispId(1610809479)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		LormeVio.CParameters ConvertEventParamsToParams([MarshalAs(UnmanagedType.Interface)][In][Out] ref EvmeVio.CEventParams Parameters);

		[DispId(1610809484)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool UnloadForm([In] bool AllowHideOnUnload = true);

		[DispId(1610809490)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RefreshFormData();

		[DispId(1610809494)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ApplyControlDirectSecurity([MarshalAs(UnmanagedType.Interface)][In] CControl Control);

		/// <summary>
		/// Both arguments are in/out, so the control reference and the State flag the caller
		/// supplied can be replaced by the callee.
		/// </summary>
		[DispId(1610809498)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MuteUserChangeEvent([MarshalAs(UnmanagedType.IDispatch)][In][Out] ref object ControlToMute, [In][Out] ref bool State);

		/// <summary>
		/// Cancel is optional and by reference, so a handler can set it to tell the caller to stop
		/// the pending data-set operation.
		/// </summary>
		[DispId(1610809504)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RaiseDataSetEvent([In] EvmeVio.DataSetEvents DataSetEvent, [Optional][In] bool IsNewRecord, [Optional][In][Out] ref bool Cancel);

		[DispId(1610809505)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RaiseApplicationEvent([In] EvmeVio.ApplicationEventsEnum ApplicationEvent, [MarshalAs(UnmanagedType.Interface)][In] LormeVio.CParameters CustomParameters);

		[DispId(1610809506)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RaiseFormEvent([In] FormEvents FormEvent);

		[DispId(1610809508)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetCancelButtonState();

		[DispId(1610809510)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SwitchEditMode([In] FormStateEnum State);

		/// <summary>
		/// Cancel is a 16-bit integer, not a bool, so callers must pass a short variable and read
		/// it back after the call.
		/// </summary>
		[DispId(1610809516)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void QueryUnload([In][Out] ref short Cancel, [In] bool AllowAskToSave = true);

		[DispId(1610809517)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetDirtyState([In] bool Value);

		[DispId(1610809519)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetValidationInfo([MarshalAs(UnmanagedType.Interface)][In] EvmeVio.IDataValidationError DataValidationError, [MarshalAs(UnmanagedType.BStr)][In] string Message);

		[DispId(1610809520)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void HideDynaSense();

		/// <summary>
		/// The validation error is in/out, so the caller can supply an existing error object and
		/// receive the one the component sets.
		/// </summary>
		[DispId(1610809522)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool ValidateExtendedForms([In] bool Final, [In][Out][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In] bool ValidateRequired = true);

		[DispId(1610809543)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RaiseFormAdvFeatureExecute([MarshalAs(UnmanagedType.Interface)][In] _IDesignerObject DesignerObject, [MarshalAs(UnmanagedType.Interface)][In] LormeVio.CFormAdvFeature FormAdvFeature);

		[DispId(1610809544)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RaiseFormAdvFeaturesCreated([MarshalAs(UnmanagedType.Interface)][In] _IDesignerObject DesignerObject, [MarshalAs(UnmanagedType.Interface)][In] LormeVio.CFormAdvFeatures FormAdvancedFeatures);
	}

	/// <summary>
	/// The DispIds here restart from values also used in _CExtendedCtrlProp; dispatch IDs are
	/// scoped to one interface, so the overlap does not clash.
	/// </summary>
	[Guid("57F93623-8C9C-4347-93D3-47AF3B65B661")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CFormActions
	{
		/// <summary>
		/// CancelUpdate is an optional in/out flag through which the callee can signal
		/// cancellation; AllowCancelOnUnmodifiedNewRecord defaults to true.
		/// </summary>
		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool SaveWithoutAsking([In][Out][Optional] ref bool CancelUpdate, [In] bool AllowCancelOnUnmodifiedNewRecord = true);

		/// <summary>
		/// This takes the same in/out cancel flag as SaveWithoutAsking, plus RefreshOnCancel, which
		/// defaults to true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		bool AskToSave([In][Out][Optional] ref bool CancelUpdate, [In] bool RefreshOnCancel = true, [In] bool AllowCancelOnUnmodifiedNewRecord = true);

		/// <summary>
		/// AllowAsync defaults to true, so unless a caller passes false, the component is allowed
		/// to run the search asynchronously.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809349)]
		bool Search([In] bool CurrentControl, [In] bool FormLoad = false, [In] bool AllowAsync = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		bool SelectRecord();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		void NotifyChanges([Optional][MarshalAs(UnmanagedType.BStr)][In] string PropName);

		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool RefreshFormData([In] bool AllowBeep = true, [In] bool IsNewRecord = false);

		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Add([In] bool Silent = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809356)]
		bool Delete();

		[DispId(1610809357)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool MovePrevious([In] bool ForceMoving = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809358)]
		bool MoveNext();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809359)]
		bool MoveFirst([In] bool ForceMoving = false);

		[DispId(1610809360)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool MoveLast([In] bool ForceMoving = false);

		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Save([In] bool AllowAddNewAfterSave = true);

		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool CancelUpdate([In] bool StayAtRecord = false);

		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Validate([In] bool ShowMessage = false, [In] bool Final = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809364)]
		bool RefreshDataSet([In] bool CurrentOnly = false);

		/// <summary>
		/// Cancelled defaults to false and is written back by the callee. The trailing AllowAsync
		/// is a plain default parameter placed after the optional ones, so it can be given
		/// positionally or by name.
		/// </summary>
		[DispId(1610809365), MethodImpl(MethodImplOptions.InternalCall)]
		bool OpenDataSet([Optional][DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)][In] EvmeVio.FormOpenModeEnum OpenMode, [Optional][DefaultParameterValue(false)][In] bool Modal, [Optional][MarshalAs(UnmanagedType.BStr)][In] string Criterias, [Optional][In] int LocatorID, [Optional][MarshalAs(UnmanagedType.Interface)][In] LormeVio.CProperties Properties, [Optional][DefaultParameterValue(false)][In][Out] ref bool Cancelled, [Optional][MarshalAs(UnmanagedType.Struct)][In] object Parameters, [In] bool AllowAsync = true);

		/// <summary>
		/// Cancelled is an optional in/out flag that starts false, so the caller reads it after the
		/// call to learn whether locating the record was cancelled.
		/// </summary>
		[DispId(1610809366)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Locate([In] int ID, [Optional][DefaultParameterValue(false)][In][Out] ref bool Cancelled);
	}
}
