/*
 * Declares managed views of existing COM interfaces, identified by their GUIDs, so .NET code can
 * call components that implement them. The sync grouping helper answers questions about records,
 * data objects, relations and import permission, and receives completion callbacks. Two small
 * interfaces describe a stepped action, and another describes a window-like container. A
 * dispatch-only interface carries one action check, with a delegate of the same signature.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
	/// <summary>
	/// ComImport with a Guid binds this type to an existing COM interface, and the runtime marshals
	/// each call. With no InterfaceType attribute the interface defaults to dual, so members are
	/// reached by vtable slot in declaration order. Reordering, inserting or removing a member
	/// shifts every later slot.
	/// </summary>
	[Guid("9D1AAD8C-E9E8-4692-9E2E-7FB18CAE215E")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _ISyncDataGroupingHelper
	{
		/// <summary>
		/// Both ref arguments are [In][Out], so their starting values go to the callee and whatever
		/// it writes is copied back into the caller's variables. The bool result is separate from
		/// those two outputs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		bool IsTransactionTypeRecord([In] int RecordId, [MarshalAs(UnmanagedType.Interface)][In] EvmeVio.ISection Section, [In][Out] ref int TransactionRecordId, [MarshalAs(UnmanagedType.BStr)][In][Out] ref string TransactionDataObjectId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Scripting.Dictionary GetTransactionTypeDataObjects();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1610809346)]
	[return: MarshalAs(UnmanagedType.Interface)]
	VBA.Collection GetTransactionTypeRecords([In] int RecordId, [MarshalAs(UnmanagedType.BStr)][In] string DataObjectId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809347)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Scripting.Dictionary GetExSourceDataObjectsId([MarshalAs(UnmanagedType.BStr)][In] string TableName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		[return: MarshalAs(UnmanagedType.Interface)]
		VBA.Collection GetDataObjectImplicitRelations([MarshalAs(UnmanagedType.BStr)][In] string DataObjectId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809349)]
		bool IsExternalRelationMember([MarshalAs(UnmanagedType.BStr)][In] string SectionName, [MarshalAs(UnmanagedType.BStr)][In] string MemberName);

		/// <summary>
		/// Recordset is passed by reference as an interface, so the callee can hand back a
		/// different recordset object in the caller's variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetExternalRelationSection([MarshalAs(UnmanagedType.BStr)][In] string SectionName, [MarshalAs(UnmanagedType.BStr)][In] string MemberName, [MarshalAs(UnmanagedType.Interface)][In][Out] ref SysaFen.CRecordset Recordset);

		/// <summary>
		/// The returned SAFEARRAY of BSTR elements is converted into a managed string array.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
		string[] GetExternalRelationsMembers([MarshalAs(UnmanagedType.Interface)][In] EvmeVio.ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetSourceField([MarshalAs(UnmanagedType.Interface)][In] EvmeVio.ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809353)]
		[return: MarshalAs(UnmanagedType.Interface)]
		LormeVio.CProperties GetRecordInsertAdditionalValues([MarshalAs(UnmanagedType.Interface)][In] CSyncRecord Record);

		/// <summary>
		/// SyncGroupingTransaction and Reason are both by reference, so the callee may replace the
		/// transaction object or write explanatory text alongside the bool result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809354)]
		bool CanImportTransaction([In] SyncRelationshipEnum RelationType, [MarshalAs(UnmanagedType.Interface)][In][Out] ref CSyncTransaction SyncGroupingTransaction, [MarshalAs(UnmanagedType.BStr)][In][Out] ref string Reason);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		void OnTransactionImportComplete([MarshalAs(UnmanagedType.Interface)][In] CSyncTransaction Transaction);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809356)]
		void OnProcessComplete();
	}

	[Guid("C7931651-6E50-46EF-9710-0A93505439C8")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _ISyncMultiStepAction
	{
		/// <summary>
		/// Step is passed by value, and the bool result is the only value returned.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		bool Execute([MarshalAs(UnmanagedType.Interface)][In] LormeVio.IProgress Progress, [In] int Step);
	}

	[Guid("483B5E79-BB06-45A3-8DFA-083501D034D6")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _ISyncMultiStepActionEx
	{
		/// <summary>
		/// Step is in/out, so the callee can change the caller's step value in addition to
		/// returning the int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		int GetSubSteps([In][Out] ref int Step);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetName();
	}

	[Guid("CD21D71D-A510-42DD-94E2-82CE15AD9532")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IVBContainer
	{
	/// <summary>
	/// Optional object parameters are marshalled as VARIANTs, and here the position VARIANT is also
	/// passed back to the caller.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1610809365)]
	void ZOrder([Optional][MarshalAs(UnmanagedType.Struct)][In][Out] ref object Position);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809366)]
		void Hide();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809367)]
		void Show([Optional][MarshalAs(UnmanagedType.Struct)][In] object Modal, [Optional][MarshalAs(UnmanagedType.Struct)][In] object Owner);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809368)]
		void Load();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809369)]
		void Unload();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809370)]
		void SetFocus();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809371)]
		void SaveWindowSettings([MarshalAs(UnmanagedType.BStr)][In] string Key);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809372)]
		void RestoreWindowSettings([MarshalAs(UnmanagedType.BStr)][In] string Key, [Optional][In] float InitialHeight, [Optional][In] float InitialWidth);

		/// <summary>
		/// Width travels in and out by reference, along with both scale VARIANTs, while the
		/// converted measure comes back as the float result. ScaleY below follows the same pattern
		/// for height.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1610809373)]
	float ScaleX([In][Out] ref float Width, [Optional][MarshalAs(UnmanagedType.Struct)][In][Out] ref object FromScale, [Optional][MarshalAs(UnmanagedType.Struct)][In][Out] ref object ToScale);

		[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1610809374)]
	float ScaleY([In][Out] ref float Height, [Optional][MarshalAs(UnmanagedType.Struct)][In][Out] ref object FromScale, [Optional][MarshalAs(UnmanagedType.Struct)][In][Out] ref object ToScale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809375)]
		void Refresh();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809376)]
		float TextWidth([MarshalAs(UnmanagedType.BStr)][In] string str);
	}

	/// <summary>
	/// Dispatch-only, so calls go through IDispatch and the DispId, not declaration order, picks
	/// the member.
	/// </summary>
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("1B3DDB45-A84A-453E-872C-5C71638F78E2")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FHidden)]
	[ComImport]
	public interface __CActions
	{
		/// <summary>
		/// The outcome comes back through the ref Result flag, and AllowBeep can also be changed by
		/// the callee.
		/// </summary>
		[DispId(1)]
		[PreserveSig]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CanExecuteAction([MarshalAs(UnmanagedType.Interface)][In] IAction Action, [In] bool ForceExecutionOnNoRecord, [In][Out] ref bool AllowBeep, [In][Out] ref bool Result);
	}

	/// <summary>
	/// Its parameters match CanExecuteAction one for one, including the two ref flags a handler can
	/// set. ComVisible(false) keeps the delegate out of COM exposure.
	/// </summary>
	[ComVisible(false)]
	public delegate void __CActions_CanExecuteActionEventHandler([MarshalAs(UnmanagedType.Interface)][In] IAction Action, [In] bool ForceExecutionOnNoRecord, [In][Out] ref bool AllowBeep, [In][Out] ref bool Result);
}
