/*
 * Declares 21 parameter-editor events that managed code can subscribe to. They cover loading,
 * saving and updating single parameters, bulk saves, display, custom editing, virtual values,
 * value lists, file info, defaults, reading and writing values, icons and layout recalculation.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace RalleRix
{
    /// <summary>
    /// FHidden keeps the interface out of type-library browsing, and ComVisible(false) keeps it
    /// from being exported to COM.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CParamEditorParameters_Event
    {
        event __CParamEditorParameters_AfterSaveAllEventHandler AfterSaveAll;
        event __CParamEditorParameters_AfterParameterLoadEventHandler AfterParameterLoad;
        event __CParamEditorParameters_AfterParameterSaveEventHandler AfterParameterSave;
        event __CParamEditorParameters_SavingParameterEventHandler SavingParameter;
        event __CParamEditorParameters_AfterParameterUpdatedEventHandler AfterParameterUpdated;
        event __CParamEditorParameters_BeforeSaveAllEventHandler BeforeSaveAll;
        event __CParamEditorParameters_BeforeParameterDisplayEventHandler BeforeParameterDisplay;
        event __CParamEditorParameters_RequestCustomEditEventHandler RequestCustomEdit;
        event __CParamEditorParameters_RequestCustomDisplayValueEventHandler RequestCustomDisplayValue;
        event __CParamEditorParameters_LoadVirtualParameterValueEventHandler LoadVirtualParameterValue;
        event __CParamEditorParameters_SaveVirtualParameterValueEventHandler SaveVirtualParameterValue;
        event __CParamEditorParameters_RequestValueListEventHandler RequestValueList;
        event __CParamEditorParameters_RequestFileInfoEventHandler RequestFileInfo;
        event __CParamEditorParameters_RequestDefaultValueEventHandler RequestDefaultValue;
        event __CParamEditorParameters_RequestIsDatabaseSettingEventHandler RequestIsDatabaseSetting;
        event __CParamEditorParameters_ReadValueEventHandler ReadValue;
        event __CParamEditorParameters_WriteValueEventHandler WriteValue;
        event __CParamEditorParameters_RequestAvailableDisconnectedEventHandler RequestAvailableDisconnected;
        event __CParamEditorParameters_RequestIconEventHandler RequestIcon;
        event __CParamEditorParameters_BeforeShowParamEditorEventHandler BeforeShowParamEditor;
        event __CParamEditorParameters_BeforeRecalcLayoutEventHandler BeforeRecalcLayout;
    }
}
