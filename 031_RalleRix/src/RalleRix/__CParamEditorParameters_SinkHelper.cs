// --------------------------------------------------
// Implementation of class __CParamEditorParameters_SinkHelper
// --------------------------------------------------
using System.Runtime.InteropServices;
using System.Windows.Forms;


namespace RalleRix
{

/// <summary>
/// COM event sink for the parameter editor interface. Each method passes its arguments to the
/// matching public delegate field when that field is set, and returns with no effect when it is
/// null, so one sink can carry any subset of handlers. ClassInterfaceType.None keeps COM from
/// seeing a generated class interface, and FHidden hides the type from type library browsers.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class __CParamEditorParameters_SinkHelper
: __CParamEditorParameters
{
	/// <summary>
	/// Connection cookie for this sink. It stays zero until the code that advises the sink stores
	/// the value, as __CEvents_EventProvider does for its own sink type.
	/// </summary>
	public int m_dwCookie;
	/// <summary>
	/// Each delegate field serves the event of the same name. A field stays null, and its event is
	/// ignored, until it is set.
	/// </summary>
	public __CParamEditorParameters_AfterSaveAllEventHandler m_AfterSaveAllDelegate;
	public __CParamEditorParameters_AfterParameterLoadEventHandler m_AfterParameterLoadDelegate;
	public __CParamEditorParameters_AfterParameterSaveEventHandler m_AfterParameterSaveDelegate;
	public __CParamEditorParameters_SavingParameterEventHandler m_SavingParameterDelegate;
	public __CParamEditorParameters_AfterParameterUpdatedEventHandler m_AfterParameterUpdatedDelegate;
	public __CParamEditorParameters_BeforeSaveAllEventHandler m_BeforeSaveAllDelegate;
	public __CParamEditorParameters_BeforeParameterDisplayEventHandler m_BeforeParameterDisplayDelegate;
	public __CParamEditorParameters_RequestCustomEditEventHandler m_RequestCustomEditDelegate;
	public __CParamEditorParameters_RequestCustomDisplayValueEventHandler m_RequestCustomDisplayValueDelegate;
	public __CParamEditorParameters_LoadVirtualParameterValueEventHandler m_LoadVirtualParameterValueDelegate;
	public __CParamEditorParameters_SaveVirtualParameterValueEventHandler m_SaveVirtualParameterValueDelegate;
	public __CParamEditorParameters_RequestValueListEventHandler m_RequestValueListDelegate;
	public __CParamEditorParameters_RequestFileInfoEventHandler m_RequestFileInfoDelegate;
	public __CParamEditorParameters_RequestDefaultValueEventHandler m_RequestDefaultValueDelegate;
	public __CParamEditorParameters_RequestIsDatabaseSettingEventHandler m_RequestIsDatabaseSettingDelegate;
	public __CParamEditorParameters_ReadValueEventHandler m_ReadValueDelegate;
	public __CParamEditorParameters_WriteValueEventHandler m_WriteValueDelegate;
	public __CParamEditorParameters_RequestAvailableDisconnectedEventHandler m_RequestAvailableDisconnectedDelegate;
	public __CParamEditorParameters_RequestIconEventHandler m_RequestIconDelegate;
	public __CParamEditorParameters_BeforeShowParamEditorEventHandler m_BeforeShowParamEditorDelegate;
	public __CParamEditorParameters_BeforeRecalcLayoutEventHandler m_BeforeRecalcLayoutDelegate;
	public void AfterSaveAll()
	{
	if(m_AfterSaveAllDelegate != null)
	{
		m_AfterSaveAllDelegate();
		return;
	}
	}
	/// <summary>
	/// Most events pass the affected CParamEditorParameter to the handler unchanged.
	/// </summary>
	public void AfterParameterLoad( CParamEditorParameter param0 )
	{
	if(m_AfterParameterLoadDelegate != null)
	{
		m_AfterParameterLoadDelegate(param0);
		return;
	}
	}
	public void AfterParameterSave( CParamEditorParameter param0 )
	{
	if(m_AfterParameterSaveDelegate != null)
	{
		m_AfterParameterSaveDelegate(param0);
		return;
	}
	}
	/// <summary>
	/// param1 is passed by reference, so a value the handler writes goes back to the COM caller.
	/// With no handler it comes back unchanged.
	/// </summary>
	public void SavingParameter( CParamEditorParameter param0, ref bool param1 )
	{
	if(m_SavingParameterDelegate != null)
	{
		m_SavingParameterDelegate(param0, ref param1);
		return;
	}
	}
	public void AfterParameterUpdated( CParamEditorParameter param0 )
	{
	if(m_AfterParameterUpdatedDelegate != null)
	{
		m_AfterParameterUpdatedDelegate(param0);
		return;
	}
	}
	/// <summary>
	/// Same by-reference pass-through as SavingParameter, applied to the only argument.
	/// </summary>
	public void BeforeSaveAll( ref bool param0 )
	{
	if(m_BeforeSaveAllDelegate != null)
	{
		m_BeforeSaveAllDelegate(ref param0);
		return;
	}
	}
	public void BeforeParameterDisplay( CParamEditorParameter param0 )
	{
	if(m_BeforeParameterDisplayDelegate != null)
	{
		m_BeforeParameterDisplayDelegate(param0);
		return;
	}
	}
	public void RequestCustomEdit( CParamEditorParameter param0 )
	{
	if(m_RequestCustomEditDelegate != null)
	{
		m_RequestCustomEditDelegate(param0);
		return;
	}
	}
	/// <summary>
	/// The handler may replace the string in param1; the new reference is what the caller receives.
	/// </summary>
	public void RequestCustomDisplayValue( CParamEditorParameter param0, ref string param1 )
	{
	if(m_RequestCustomDisplayValueDelegate != null)
	{
		m_RequestCustomDisplayValueDelegate(param0, ref param1);
		return;
	}
	}
	/// <summary>
	/// param1 is a by-ref object, so the handler can supply any value, including null, for the
	/// caller to read.
	/// </summary>
	public void LoadVirtualParameterValue( CParamEditorParameter param0, ref object param1 )
	{
	if(m_LoadVirtualParameterValueDelegate != null)
	{
		m_LoadVirtualParameterValueDelegate(param0, ref param1);
		return;
	}
	}
	public void SaveVirtualParameterValue( CParamEditorParameter param0 )
	{
	if(m_SaveVirtualParameterValueDelegate != null)
	{
		m_SaveVirtualParameterValueDelegate(param0);
		return;
	}
	}
	public void RequestValueList( CParamEditorParameter param0 )
	{
	if(m_RequestValueListDelegate != null)
	{
		m_RequestValueListDelegate(param0);
		return;
	}
	}
	/// <summary>
	/// Both strings are passed by reference, so the handler can set either one, both or neither.
	/// </summary>
	public void RequestFileInfo( CParamEditorParameter param0, ref string param1, ref string param2 )
	{
	if(m_RequestFileInfoDelegate != null)
	{
		m_RequestFileInfoDelegate(param0, ref param1, ref param2);
		return;
	}
	}
	public void RequestDefaultValue( CParamEditorParameter param0 )
	{
	if(m_RequestDefaultValueDelegate != null)
	{
		m_RequestDefaultValueDelegate(param0);
		return;
	}
	}
	public void RequestIsDatabaseSetting( CParamEditorParameter param0, ref bool param1 )
	{
	if(m_RequestIsDatabaseSettingDelegate != null)
	{
		m_RequestIsDatabaseSettingDelegate(param0, ref param1);
		return;
	}
	}
	/// <summary>
	/// param1 is passed by reference so a value can come back, while WriteValue below takes its
	/// string by value.
	/// </summary>
	public void ReadValue( CParamEditorParameter param0, ref string param1 )
	{
	if(m_ReadValueDelegate != null)
	{
		m_ReadValueDelegate(param0, ref param1);
		return;
	}
	}
	/// <summary>
	/// The string arrives by value, so changes the handler makes to it do not return to the caller.
	/// </summary>
	public void WriteValue( CParamEditorParameter param0, string param1 )
	{
	if(m_WriteValueDelegate != null)
	{
		m_WriteValueDelegate(param0, param1);
		return;
	}
	}
	/// <summary>
	/// Same by-reference bool pass-through as RequestIsDatabaseSetting.
	/// </summary>
	public void RequestAvailableDisconnected( CParamEditorParameter param0, ref bool param1 )
	{
	if(m_RequestAvailableDisconnectedDelegate != null)
	{
		m_RequestAvailableDisconnectedDelegate(param0, ref param1);
		return;
	}
	}
	/// <summary>
	/// Unlike the other parameter events, this one takes a DataLocationEnum and a string instead of
	/// a parameter. The picture comes back through param2 by reference.
	/// </summary>
	public void RequestIcon( DataLocationEnum param0, string param1, ref stdole.StdPicture param2 )
	{
	if(m_RequestIconDelegate != null)
	{
		m_RequestIconDelegate(param0, param1, ref param2);
		return;
	}
	}
	public void BeforeShowParamEditor()
	{
	if(m_BeforeShowParamEditorDelegate != null)
	{
		m_BeforeShowParamEditorDelegate();
		return;
	}
	}
	/// <summary>
	/// Like AfterSaveAll and BeforeShowParamEditor, this takes no arguments and only calls its
	/// delegate when it is set.
	/// </summary>
	public void BeforeRecalcLayout()
	{
	if(m_BeforeRecalcLayoutDelegate != null)
	{
		m_BeforeRecalcLayoutDelegate();
		return;
	}
	}
	/// <summary>
	/// Only code in this assembly can create the sink. All delegates start null and the cookie
	/// starts at zero, so every incoming event is ignored until the fields are set.
	/// </summary>
	internal __CParamEditorParameters_SinkHelper()
	{
		m_dwCookie = 0;
		m_AfterSaveAllDelegate = null;
		m_AfterParameterLoadDelegate = null;
		m_AfterParameterSaveDelegate = null;
		m_SavingParameterDelegate = null;
		m_AfterParameterUpdatedDelegate = null;
		m_BeforeSaveAllDelegate = null;
		m_BeforeParameterDisplayDelegate = null;
		m_RequestCustomEditDelegate = null;
		m_RequestCustomDisplayValueDelegate = null;
		m_LoadVirtualParameterValueDelegate = null;
		m_SaveVirtualParameterValueDelegate = null;
		m_RequestValueListDelegate = null;
		m_RequestFileInfoDelegate = null;
		m_RequestDefaultValueDelegate = null;
		m_RequestIsDatabaseSettingDelegate = null;
		m_ReadValueDelegate = null;
		m_WriteValueDelegate = null;
		m_RequestAvailableDisconnectedDelegate = null;
		m_RequestIconDelegate = null;
		m_BeforeShowParamEditorDelegate = null;
		m_BeforeRecalcLayoutDelegate = null;
	}
}
}
