/*
 * Surfaces 32 COM events as .NET events, so code holding a CSectionEvents reference, which
 * inherits this interface, attaches handlers with += and removes them with -=. The parameters and
 * return type of each event come from its own delegate type, so changing a handler's signature
 * means matching that delegate. Handlers attach per event; nothing here couples one event's
 * subscription to another's.
 */
using System;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    /// <summary>
    /// ComVisible(false) keeps this interface out of COM exports, so reordering its events shifts
    /// no COM slots, unlike the ComImport interfaces; FHidden hides it from type-library browsers.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CSectionEvents_Event
    {
        /// <summary>
        /// Add, delete, save and cancel each have a Before and an After event; delete and save add
        /// Begin events, and save also has EndSave, BeforeSaveNew and AfterSaveNew.
        /// </summary>
        event __CSectionEvents_BeforeAddEventHandler BeforeAdd;
        event __CSectionEvents_AfterAddEventHandler AfterAdd;
        event __CSectionEvents_BeforeDeleteEventHandler BeforeDelete;
        event __CSectionEvents_BeginDeleteEventHandler BeginDelete;
        event __CSectionEvents_AfterDeleteEventHandler AfterDelete;
        event __CSectionEvents_BeforeSaveEventHandler BeforeSave;
        event __CSectionEvents_BeforeSaveNewEventHandler BeforeSaveNew;
        event __CSectionEvents_BeginSaveEventHandler BeginSave;
        event __CSectionEvents_EndSaveEventHandler EndSave;
        event __CSectionEvents_AfterSaveNewEventHandler AfterSaveNew;
        event __CSectionEvents_AfterSaveEventHandler AfterSave;
        event __CSectionEvents_BeforeCancelEventHandler BeforeCancel;
        event __CSectionEvents_AfterCancelEventHandler AfterCancel;
        event __CSectionEvents_ValidateEventHandler Validate;
        event __CSectionEvents_BeforeOpenDataSetEventHandler BeforeOpenDataSet;
        event __CSectionEvents_AfterOpenDataSetEventHandler AfterOpenDataSet;
        event __CSectionEvents_InitialFetchCompleteEventHandler InitialFetchComplete;
        event __CSectionEvents_FetchProgressEventHandler FetchProgress;
        event __CSectionEvents_FetchCompleteEventHandler FetchComplete;
        event __CSectionEvents_AfterResyncOnConflictEventHandler AfterResyncOnConflict;
        event __CSectionEvents_AfterRollbackEventHandler AfterRollback;
        event __CSectionEvents_RecordLoadedEventHandler RecordLoaded;
        event __CSectionEvents_BeforeValueChangedEventHandler BeforeValueChanged;
        event __CSectionEvents_ValueChangedEventHandler ValueChanged;
        event __CSectionEvents_AfterValueChangedEventHandler AfterValueChanged;
        event __CSectionEvents_RefreshValueEventHandler RefreshValue;
        event __CSectionEvents_DataSourceChangedEventHandler DataSourceChanged;
        event __CSectionEvents_DefaultValueChangedEventHandler DefaultValueChanged;
        event __CSectionEvents_VisibilityChangedEventHandler VisibilityChanged;
        event __CSectionEvents_ReadOnlyChangedEventHandler ReadOnlyChanged;
        event __CSectionEvents_RequestVirtualValueEventHandler RequestVirtualValue;
        event __CSectionEvents_FormatValueEventHandler FormatValue;
    }
}
