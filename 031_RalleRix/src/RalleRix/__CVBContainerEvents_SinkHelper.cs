/*
 * Receives all eight callbacks of the container event interface on one object and passes each one
 * to its own delegate field when that field is set, ignoring the call otherwise. Unlike the
 * single-event sinks elsewhere in this namespace, one instance carries every handler, so unset
 * slots simply do nothing.
 */
namespace RalleRix
{
    #region SinkHelper
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __CVBContainerEvents_SinkHelper : __CVBContainerEvents
    {
        public __CVBContainerEvents_LoadEventHandler m_LoadDelegate;
        public __CVBContainerEvents_UnloadEventHandler m_UnloadDelegate;
        public __CVBContainerEvents_ResizeEventHandler m_ResizeDelegate;
        public __CVBContainerEvents_ActivateEventHandler m_ActivateDelegate;
        public __CVBContainerEvents_KeyDownEventHandler m_KeyDownDelegate;
        public __CVBContainerEvents_KeyPressEventHandler m_KeyPressDelegate;
        public __CVBContainerEvents_KeyUpEventHandler m_KeyUpDelegate;
        public __CVBContainerEvents_QueryUnloadEventHandler m_QueryUnloadDelegate;
        /// <summary>
        /// A single cookie for the whole sink, not one per handler.
        /// </summary>
        public int m_dwCookie;
        #region Stub
        #region _VBContainerEvents
        public void Load() { var evt = m_LoadDelegate; if (evt != null) { evt();  return;} }
        /// <summary>
        /// Unload and the key and query-unload callbacks pass shorts by ref, so a handler can
        /// change the value the COM caller reads back after the call.
        /// </summary>
        public void Unload(ref short param0) { var evt = m_UnloadDelegate; if (evt != null) { evt(ref param0);  return;} }
        public void Resize() { var evt = m_ResizeDelegate; if (evt != null) { evt();  return;} }
        public void Activate() { var evt = m_ActivateDelegate; if (evt != null) { evt();  return;} }
        public void KeyDown(ref short param0, ref short param1) { var evt = m_KeyDownDelegate; if (evt != null) { evt(ref param0, ref param1);  return;} }
        public void KeyPress(ref short param0) { var evt = m_KeyPressDelegate; if (evt != null) { evt(ref param0);  return;} }
        public void KeyUp(ref short param0, ref short param1) { var evt = m_KeyUpDelegate; if (evt != null) { evt(ref param0, ref param1);  return;} }
        public void QueryUnload(ref short param0, ref short param1) { var evt = m_QueryUnloadDelegate; if (evt != null) { evt(ref param0, ref param1);  return;} }
        #endregion
        #endregion
        /// <summary>
        /// Every handler starts null, so any callback arriving before one is set returns without
        /// effect.
        /// </summary>
        internal __CVBContainerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_LoadDelegate = null;
            m_UnloadDelegate = null;
            m_ResizeDelegate = null;
            m_ActivateDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_QueryUnloadDelegate = null;
        }
    }
    #endregion SinkHelper
}
