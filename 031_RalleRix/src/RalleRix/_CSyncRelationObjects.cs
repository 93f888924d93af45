/*
 * Declares a COM dual interface over a collection of sync relation objects and their states.
 * get_Item returns one CSyncRelationObject by int index. State is read per data object ID or per
 * SyncRelationDataObjectType and written back by the Set methods. The two NextState methods take
 * only a current state and return a state. Initialize takes the header and detail sections by
 * reference.
 */
namespace RalleRix
{

	/// <summary>
	/// As with the other ComImport interfaces, member order defines the vtable slots, so new
	/// members cannot be inserted between existing ones.
	/// </summary>
	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("D4C46DCC-A9CD-4F4A-A4F1-97C77F051261")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncRelationObjects
	{
		/// <summary>
		/// Index is an int, and its valid range and starting value are set by the COM object, not
		/// checked here.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1745027074)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		RalleRix.CSyncRelationObject get_Item([System.Runtime.InteropServices.In()] int Index);

		/// <summary>
		/// It reads the state for a whole data-object type; get_SyncRelationObjectState reads it
		/// for one BSTR DataObjectId instead.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1745027073)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		RalleRix.SyncRelationDataObjectState get_SyncRelationObjectsTypeState([System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectType Value);

		[System.Runtime.InteropServices.DispId(1745027072)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		RalleRix.SyncRelationDataObjectState get_SyncRelationObjectState([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataObjectId);

		/// <summary>
		/// Both sections are in/out references, so after the call the caller's HeaderSection and
		/// DetailSection variables may point to different ISection objects.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809349)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void Initialize([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.ISection HeaderSection, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.ISection DetailSection);

		/// <summary>
		/// It takes no object ID or type, only CurrentState, and returns another
		/// SyncRelationDataObjectState.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809350)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		RalleRix.SyncRelationDataObjectState GetSyncRelationObjectNextState([System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState CurrentState);

		/// <summary>
		/// It has the same signature as GetSyncRelationObjectNextState under a separate DispId, so
		/// a type and a single object can map a state differently.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809351)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		RalleRix.SyncRelationDataObjectState GetSyncRelationTypeNextState([System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState CurrentState);

		/// <summary>
		/// It sets one object's state by its BSTR ID and reports the outcome as a bool.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809352)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool SetSyncRelationObjectState([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataObjectId, [System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState State);

		/// <summary>
		/// It sets the state for a DataObjectType and returns a VBA.Collection, and an omitted
		/// Relations argument is sent as a null IDispatch.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809353)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		VBA.Collection SetSyncRelationObjectsState([System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectType DataObjectType, [System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState State, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] VBA.Collection Relations);

		/// <summary>
		/// It takes the same type and state inputs as SetSyncRelationObjectsState and returns a
		/// VBA.Collection, but has no Relations argument.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809354)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		VBA.Collection GetSyncRelationObjectsRelations([System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectType DataObjectType, [System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState State);

		/// <summary>
		/// Relations is optional and in/out, defaulting to a null IDispatch, so the COM object may
		/// replace the caller's collection while also returning a separate VBA.Collection.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809355)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		VBA.Collection GetSyncRelationObjectRelations([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataObjectId, [System.Runtime.InteropServices.In()] RalleRix.SyncRelationDataObjectState State, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] ref VBA.Collection Relations);
	}
}
