/*
 * Receives COM notifications for a data section and relays each one to a managed delegate. The COM
 * source calls the interface methods. Each method reads its matching delegate field, does nothing
 * when that field is null, and otherwise forwards its arguments unchanged. The notifications cover
 * adding, deleting, saving, cancelling, opening a data set, fetching, and per-member value
 * changes. The fields are public so the code that creates the helper can store handlers and the
 * connection cookie. The internal constructor starts with no handlers, so every notification is
 * ignored until a delegate is assigned.
 */
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace EvmeVio
{
	using RalleRix;

	/// <summary>
	/// No class interface is generated, so COM callers reach the helper through the event interface
	/// it implements. The type is also hidden in type libraries.
	/// </summary>
	[System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FHidden))]
	[ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class __CSectionEvents_SinkHelper : __CSectionEvents
	{

		/// <summary>
		/// There is one delegate field per notification method. A null field makes that
		/// notification a no-op.
		/// </summary>
		public EvmeVio.__CSectionEvents_BeforeAddEventHandler m_BeforeAddDelegate;

		public EvmeVio.__CSectionEvents_AfterAddEventHandler m_AfterAddDelegate;

		public EvmeVio.__CSectionEvents_BeforeDeleteEventHandler m_BeforeDeleteDelegate;

		public EvmeVio.__CSectionEvents_BeginDeleteEventHandler m_BeginDeleteDelegate;

		public EvmeVio.__CSectionEvents_AfterDeleteEventHandler m_AfterDeleteDelegate;

		public EvmeVio.__CSectionEvents_BeforeSaveEventHandler m_BeforeSaveDelegate;

		public EvmeVio.__CSectionEvents_BeforeSaveNewEventHandler m_BeforeSaveNewDelegate;

		public EvmeVio.__CSectionEvents_BeginSaveEventHandler m_BeginSaveDelegate;

		public EvmeVio.__CSectionEvents_EndSaveEventHandler m_EndSaveDelegate;

		public EvmeVio.__CSectionEvents_AfterSaveNewEventHandler m_AfterSaveNewDelegate;

		public EvmeVio.__CSectionEvents_AfterSaveEventHandler m_AfterSaveDelegate;

		public EvmeVio.__CSectionEvents_BeforeCancelEventHandler m_BeforeCancelDelegate;

		public EvmeVio.__CSectionEvents_AfterCancelEventHandler m_AfterCancelDelegate;

		public EvmeVio.__CSectionEvents_ValidateEventHandler m_ValidateDelegate;

		public EvmeVio.__CSectionEvents_BeforeOpenDataSetEventHandler m_BeforeOpenDataSetDelegate;

		public EvmeVio.__CSectionEvents_AfterOpenDataSetEventHandler m_AfterOpenDataSetDelegate;

		public EvmeVio.__CSectionEvents_InitialFetchCompleteEventHandler m_InitialFetchCompleteDelegate;

		public EvmeVio.__CSectionEvents_FetchProgressEventHandler m_FetchProgressDelegate;

		public EvmeVio.__CSectionEvents_FetchCompleteEventHandler m_FetchCompleteDelegate;

		public EvmeVio.__CSectionEvents_AfterResyncOnConflictEventHandler m_AfterResyncOnConflictDelegate;

		public EvmeVio.__CSectionEvents_AfterRollbackEventHandler m_AfterRollbackDelegate;

		public EvmeVio.__CSectionEvents_RecordLoadedEventHandler m_RecordLoadedDelegate;

		public EvmeVio.__CSectionEvents_BeforeValueChangedEventHandler m_BeforeValueChangedDelegate;

		public EvmeVio.__CSectionEvents_ValueChangedEventHandler m_ValueChangedDelegate;

		public EvmeVio.__CSectionEvents_AfterValueChangedEventHandler m_AfterValueChangedDelegate;

		public EvmeVio.__CSectionEvents_RefreshValueEventHandler m_RefreshValueDelegate;

		public EvmeVio.__CSectionEvents_DataSourceChangedEventHandler m_DataSourceChangedDelegate;

		public EvmeVio.__CSectionEvents_DefaultValueChangedEventHandler m_DefaultValueChangedDelegate;

		public EvmeVio.__CSectionEvents_VisibilityChangedEventHandler m_VisibilityChangedDelegate;

		public EvmeVio.__CSectionEvents_ReadOnlyChangedEventHandler m_ReadOnlyChangedDelegate;

		public EvmeVio.__CSectionEvents_RequestVirtualValueEventHandler m_RequestVirtualValueDelegate;

		public EvmeVio.__CSectionEvents_FormatValueEventHandler m_FormatValueDelegate;

		/// <summary>
		/// Cookie for this sink's connection, which is what Unadvise needs. It stays 0 until it is
		/// set after advising.
		/// </summary>
		public int m_dwCookie;

		public void BeforeAdd(ref bool Cancel)
		{
			// Copying the field to a local first means a concurrent clear of the field cannot slip
			// in between the null test and the call.
			EvmeVio.__CSectionEvents_BeforeAddEventHandler _m_BeforeAdd = m_BeforeAddDelegate;

			if (_m_BeforeAdd != null)
			{
				// Cancel is passed by reference, so a handler that sets it to true hands that
				// answer back to the COM caller. With no handler, Cancel keeps the caller's value.
				_m_BeforeAdd(ref Cancel);
			}
		}

		/// <summary>
		/// Notifications without arguments only signal; nothing flows back to the caller.
		/// </summary>
		public void AfterAdd()
		{
			EvmeVio.__CSectionEvents_AfterAddEventHandler _m_AfterAdd = m_AfterAddDelegate;

			if (_m_AfterAdd != null)
			{
				_m_AfterAdd();
			}
		}

		/// <summary>
		/// Cancel and Error both return by reference. A handler can therefore veto the delete and
		/// supply a validation error object in the same call.
		/// </summary>
		public void BeforeDelete(ref bool Cancel, ref IDataValidationError Error)
		{
			EvmeVio.__CSectionEvents_BeforeDeleteEventHandler _m_BeforeDelete = m_BeforeDeleteDelegate;

			if (_m_BeforeDelete != null)
			{
				_m_BeforeDelete(ref Cancel, ref Error);
			}
		}

		/// <summary>
		/// Same veto-plus-error contract as BeforeDelete, but through a separate delegate field.
		/// </summary>
		public void BeginDelete(ref bool Cancel, ref IDataValidationError Error)
		{
			EvmeVio.__CSectionEvents_BeginDeleteEventHandler _m_BeginDelete = m_BeginDeleteDelegate;

			if (_m_BeginDelete != null)
			{
				_m_BeginDelete(ref Cancel, ref Error);
			}
		}

		public void AfterDelete()
		{
			EvmeVio.__CSectionEvents_AfterDeleteEventHandler _m_AfterDelete = m_AfterDeleteDelegate;

			if (_m_AfterDelete != null)
			{
				_m_AfterDelete();
			}
		}

		/// <summary>
		/// isBatchMode is passed by value; only Cancel flows back to the caller.
		/// </summary>
		public void BeforeSave(bool isBatchMode, ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_BeforeSaveEventHandler _m_BeforeSave = m_BeforeSaveDelegate;

			if (_m_BeforeSave != null)
			{
				_m_BeforeSave(isBatchMode, ref Cancel);
			}
		}

		public void BeforeSaveNew(ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_BeforeSaveNewEventHandler _m_BeforeSaveNew = m_BeforeSaveNewDelegate;

			if (_m_BeforeSaveNew != null)
			{
				_m_BeforeSaveNew(ref Cancel);
			}
		}

		/// <summary>
		/// Takes the same batch flag and Cancel as BeforeSave. Each stage has its own delegate, so
		/// a handler attached to one stage does not see the others.
		/// </summary>
		public void BeginSave(bool isBatchMode, ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_BeginSaveEventHandler _m_BeginSave = m_BeginSaveDelegate;

			if (_m_BeginSave != null)
			{
				_m_BeginSave(isBatchMode, ref Cancel);
			}
		}

		/// <summary>
		/// Even at the end stage, Cancel is writable by the handler and returned to the caller.
		/// </summary>
		public void EndSave(bool isBatchMode, ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_EndSaveEventHandler _m_EndSave = m_EndSaveDelegate;

			if (_m_EndSave != null)
			{
				_m_EndSave(isBatchMode, ref Cancel);
			}
		}

		public void AfterSaveNew()
		{
			EvmeVio.__CSectionEvents_AfterSaveNewEventHandler _m_AfterSaveNew = m_AfterSaveNewDelegate;

			if (_m_AfterSaveNew != null)
			{
				_m_AfterSaveNew();
			}
		}

		/// <summary>
		/// Only the batch flag is passed here; nothing returns to the caller.
		/// </summary>
		public void AfterSave(bool isBatchMode)
		{
			EvmeVio.__CSectionEvents_AfterSaveEventHandler _m_AfterSave = m_AfterSaveDelegate;

			if (_m_AfterSave != null)
			{
				_m_AfterSave(isBatchMode);
			}
		}

		public void BeforeCancel(ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_BeforeCancelEventHandler _m_BeforeCancel = m_BeforeCancelDelegate;

			if (_m_BeforeCancel != null)
			{
				_m_BeforeCancel(ref Cancel);
			}
		}

		public void AfterCancel()
		{
			EvmeVio.__CSectionEvents_AfterCancelEventHandler _m_AfterCancel = m_AfterCancelDelegate;

			if (_m_AfterCancel != null)
			{
				_m_AfterCancel();
			}
		}

		/// <summary>
		/// Validate combines the by-value batch flag with both outputs. A handler can set Cancel,
		/// Error or both, and the caller receives whatever the handler left there.
		/// </summary>
		public void Validate(bool isBatchMode, ref bool Cancel, ref IDataValidationError Error)
		{
			EvmeVio.__CSectionEvents_ValidateEventHandler _m_Validate = m_ValidateDelegate;

			if (_m_Validate != null)
			{
				_m_Validate(isBatchMode, ref Cancel, ref Error);
			}
		}

		public void BeforeOpenDataSet(ref bool Cancel)
		{
			EvmeVio.__CSectionEvents_BeforeOpenDataSetEventHandler _m_BeforeOpenDataSet = m_BeforeOpenDataSetDelegate;

			if (_m_BeforeOpenDataSet != null)
			{
				_m_BeforeOpenDataSet(ref Cancel);
			}
		}

		public void AfterOpenDataSet()
		{
			EvmeVio.__CSectionEvents_AfterOpenDataSetEventHandler _m_AfterOpenDataSet = m_AfterOpenDataSetDelegate;

			if (_m_AfterOpenDataSet != null)
			{
				_m_AfterOpenDataSet();
			}
		}

		public void InitialFetchComplete()
		{
			EvmeVio.__CSectionEvents_InitialFetchCompleteEventHandler _m_InitialFetchComplete = m_InitialFetchCompleteDelegate;

			if (_m_InitialFetchComplete != null)
			{
				_m_InitialFetchComplete();
			}
		}

		/// <summary>
		/// Both counts pass through unchecked. For example, 250 and 1000 reach the handler as 250
		/// and 1000, and a FullRecordCount of 0 arrives as 0, so any ratio is left to the handler.
		/// </summary>
		public void FetchProgress(int RecordsFetched, int FullRecordCount)
		{
			EvmeVio.__CSectionEvents_FetchProgressEventHandler _m_FetchProgress = m_FetchProgressDelegate;

			if (_m_FetchProgress != null)
			{
				_m_FetchProgress(RecordsFetched, FullRecordCount);
			}
		}

		public void FetchComplete()
		{
			EvmeVio.__CSectionEvents_FetchCompleteEventHandler _m_FetchComplete = m_FetchCompleteDelegate;

			if (_m_FetchComplete != null)
			{
				_m_FetchComplete();
			}
		}

		public void AfterResyncOnConflict()
		{
			EvmeVio.__CSectionEvents_AfterResyncOnConflictEventHandler _m_AfterResyncOnConflict = m_AfterResyncOnConflictDelegate;

			if (_m_AfterResyncOnConflict != null)
			{
				_m_AfterResyncOnConflict();
			}
		}

		public void AfterRollback()
		{
			EvmeVio.__CSectionEvents_AfterRollbackEventHandler _m_AfterRollback = m_AfterRollbackDelegate;

			if (_m_AfterRollback != null)
			{
				_m_AfterRollback();
			}
		}

		/// <summary>
		/// Like the other argument-free notifications, this only signals the handler.
		/// </summary>
		public void RecordLoaded()
		{
			EvmeVio.__CSectionEvents_RecordLoadedEventHandler _m_RecordLoaded = m_RecordLoadedDelegate;

			if (_m_RecordLoaded != null)
			{
				_m_RecordLoaded();
			}
		}

		/// <summary>
		/// MemberObj is the member the notification concerns. It is passed through as the same
		/// reference, with no null check by the helper.
		/// </summary>
		public void BeforeValueChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_BeforeValueChangedEventHandler _m_BeforeValueChanged = m_BeforeValueChangedDelegate;

			if (_m_BeforeValueChanged != null)
			{
				_m_BeforeValueChanged(MemberObj);
			}
		}

		/// <summary>
		/// Here NewValue is a bool passed by value, so a handler cannot change what the caller
		/// holds.
		/// </summary>
		public void ValueChanged(EvmeVio.IMember MemberObj, bool NewValue)
		{
			EvmeVio.__CSectionEvents_ValueChangedEventHandler _m_ValueChanged = m_ValueChangedDelegate;

			if (_m_ValueChanged != null)
			{
				_m_ValueChanged(MemberObj, NewValue);
			}
		}

		public void AfterValueChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_AfterValueChangedEventHandler _m_AfterValueChanged = m_AfterValueChangedDelegate;

			if (_m_AfterValueChanged != null)
			{
				_m_AfterValueChanged(MemberObj);
			}
		}

		/// <summary>
		/// Both the member and IsPreQuery are forwarded by value; nothing is written back.
		/// </summary>
		public void RefreshValue(EvmeVio.IMember MemberObj, bool IsPreQuery)
		{
			EvmeVio.__CSectionEvents_RefreshValueEventHandler _m_RefreshValue = m_RefreshValueDelegate;

			if (_m_RefreshValue != null)
			{
				_m_RefreshValue(MemberObj, IsPreQuery);
			}
		}

		/// <summary>
		/// The member-level change notifications that follow share this one-argument shape. Each
		/// has its own delegate field.
		/// </summary>
		public void DataSourceChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_DataSourceChangedEventHandler _m_DataSourceChanged = m_DataSourceChangedDelegate;

			if (_m_DataSourceChanged != null)
			{
				_m_DataSourceChanged(MemberObj);
			}
		}

		public void DefaultValueChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_DefaultValueChangedEventHandler _m_DefaultValueChanged = m_DefaultValueChangedDelegate;

			if (_m_DefaultValueChanged != null)
			{
				_m_DefaultValueChanged(MemberObj);
			}
		}

		public void VisibilityChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_VisibilityChangedEventHandler _m_VisibilityChanged = m_VisibilityChangedDelegate;

			if (_m_VisibilityChanged != null)
			{
				_m_VisibilityChanged(MemberObj);
			}
		}

		public void ReadOnlyChanged(EvmeVio.IMember MemberObj)
		{
			EvmeVio.__CSectionEvents_ReadOnlyChangedEventHandler _m_ReadOnlyChanged = m_ReadOnlyChangedDelegate;

			if (_m_ReadOnlyChanged != null)
			{
				_m_ReadOnlyChanged(MemberObj);
			}
		}

		/// <summary>
		/// NewValue is an object passed by reference. A handler supplies the value by assigning it,
		/// and with no handler the caller's value comes back untouched.
		/// </summary>
		public void RequestVirtualValue(EvmeVio.IMember MemberObj, ref object NewValue)
		{
			EvmeVio.__CSectionEvents_RequestVirtualValueEventHandler _m_RequestVirtualValue = m_RequestVirtualValueDelegate;

			if (_m_RequestVirtualValue != null)
			{
				_m_RequestVirtualValue(MemberObj, ref NewValue);
			}
		}

		/// <summary>
		/// A handler can replace the formatted string in NewValue, set Cancel, or both. Both are
		/// written back to the COM caller.
		/// </summary>
		public void FormatValue(EvmeVio.IMember MemberObj, ref bool Cancel, ref string NewValue)
		{
			EvmeVio.__CSectionEvents_FormatValueEventHandler _m_FormatValue = m_FormatValueDelegate;

			if (_m_FormatValue != null)
			{
				_m_FormatValue(MemberObj, ref Cancel, ref NewValue);
			}
		}

		/// <summary>
		/// Because the constructor is internal, helpers are created only from within this assembly.
		/// Every delegate starts null and the cookie starts at 0.
		/// </summary>
		internal __CSectionEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_BeforeAddDelegate = null;
			this.m_AfterAddDelegate = null;
			this.m_BeforeDeleteDelegate = null;
			this.m_BeginDeleteDelegate = null;
			this.m_AfterDeleteDelegate = null;
			this.m_BeforeSaveDelegate = null;
			this.m_BeforeSaveNewDelegate = null;
			this.m_BeginSaveDelegate = null;
			this.m_EndSaveDelegate = null;
			this.m_AfterSaveNewDelegate = null;
			this.m_AfterSaveDelegate = null;
			this.m_BeforeCancelDelegate = null;
			this.m_AfterCancelDelegate = null;
			this.m_ValidateDelegate = null;
			this.m_BeforeOpenDataSetDelegate = null;
			this.m_AfterOpenDataSetDelegate = null;
			this.m_InitialFetchCompleteDelegate = null;
			this.m_FetchProgressDelegate = null;
			this.m_FetchCompleteDelegate = null;
			this.m_AfterResyncOnConflictDelegate = null;
			this.m_AfterRollbackDelegate = null;
			this.m_RecordLoadedDelegate = null;
			this.m_BeforeValueChangedDelegate = null;
			this.m_ValueChangedDelegate = null;
			this.m_AfterValueChangedDelegate = null;
			this.m_RefreshValueDelegate = null;
			this.m_DataSourceChangedDelegate = null;
			this.m_DefaultValueChangedDelegate = null;
			this.m_VisibilityChangedDelegate = null;
			this.m_ReadOnlyChangedDelegate = null;
			this.m_RequestVirtualValueDelegate = null;
			this.m_FormatValueDelegate = null;
		}
	}
}
