/*
 * Declares the delegate types that the sink helpers in this namespace store and call when a COM
 * event arrives, one per event. Parameters passed by ref let a handler write a value back to the
 * code that raised the event.
 */
namespace RalleRix
{
    #region Delegates
    public delegate void __CComOnlyEvents_RequestSelectCompanyFormEventHandler(ref ISelectCompany param0);
    public delegate void __CActions_CanExecuteActionEventHandler(IAction param0, bool param1, ref bool param2, ref bool param3);
    public delegate void __CVBContainerEvents_LoadEventHandler();
    public delegate void __CVBContainerEvents_UnloadEventHandler(ref short param0);
    public delegate void __CVBContainerEvents_ResizeEventHandler();
    public delegate void __CVBContainerEvents_ActivateEventHandler();
    public delegate void __CVBContainerEvents_KeyDownEventHandler(ref short param0, ref short param1);
    public delegate void __CVBContainerEvents_KeyPressEventHandler(ref short param0);
    public delegate void __CVBContainerEvents_KeyUpEventHandler(ref short param0, ref short param1);
    public delegate void __CVBContainerEvents_QueryUnloadEventHandler(ref short param0, ref short param1);
    public delegate void __CAttachHandler_AttachmentsChangeEventHandler();
    /// <summary>
    /// Process gets the event object by value, so a handler can use it but cannot hand a different
    /// one back to the caller.
    /// </summary>
    public delegate void __CDataObjectChangedEvents_ProcessEventHandler(ralleRixDataObject.CDataObjectChangedEvent param0);
    #endregion
}
