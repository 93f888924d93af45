/*
 * Receives Outlook application events as a COM-callable implementation of ApplicationEvents_10 and
 * passes each one on to its own delegate field. Every callback checks its field for null first, so
 * an event with no delegate assigned is ignored. The delegate and cookie fields are public and are
 * meant to be set directly after construction.
 */
using System;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook 
{ 
    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM callers
    /// reach this object only through ApplicationEvents_10.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ApplicationEvents_10_SinkHelper : Microsoft.Office.Interop.Outlook.ApplicationEvents_10
    {
        /// <summary>
        /// One delegate per event callback below; a null field makes the matching callback do
        /// nothing.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ItemSendEventHandler        m_ItemSendDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_NewMailEventHandler         m_NewMailDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_ReminderEventHandler        m_ReminderDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_OptionsPagesAddEventHandler m_OptionsPagesAddDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_StartupEventHandler         m_StartupDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_QuitEventHandler            m_QuitDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchCompleteEventHandler m_AdvancedSearchCompleteDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_AdvancedSearchStoppedEventHandler m_AdvancedSearchStoppedDelegate;
        public Microsoft.Office.Interop.Outlook.ApplicationEvents_10_MAPILogonCompleteEventHandler m_MAPILogonCompleteDelegate;
        /// <summary>
        /// Connection cookie; the constructor sets it to zero and nothing in this class changes it
        /// afterwards.
        /// </summary>
        public Int32 m_dwCookie;

        /// <summary>
        /// Internal, so instances can be created only inside this assembly; all delegates start
        /// null, so no event is forwarded until a field is assigned.
        /// </summary>
        internal ApplicationEvents_10_SinkHelper()
        {
            m_dwCookie = 0;
            m_ItemSendDelegate = null;
            m_NewMailDelegate = null;
            m_ReminderDelegate = null;
            m_OptionsPagesAddDelegate = null;
            m_StartupDelegate = null;
            m_QuitDelegate = null;
            m_AdvancedSearchCompleteDelegate = null;
            m_AdvancedSearchStoppedDelegate = null;
            m_MAPILogonCompleteDelegate = null;
        }
    
        /// <summary>
        /// param1 is passed by ref, so any value the delegate writes to it goes back to the caller
        /// of ItemSend; with no delegate it comes back unchanged.
        /// </summary>
        public void ItemSend(Object param0, ref Boolean param1)
        {
            if(m_ItemSendDelegate != null) 
                m_ItemSendDelegate(param0, ref param1);
        }

        public void NewMail()
        {
            if(m_NewMailDelegate != null) 
                m_NewMailDelegate();
        }

        public void Reminder(Object param0)
        {
            if(m_ReminderDelegate != null) 
                m_ReminderDelegate(param0);
        }

        public void OptionsPagesAdd(PropertyPages param0)
        {
            if(m_OptionsPagesAddDelegate != null) 
                m_OptionsPagesAddDelegate(param0);
        }

        public void Startup()
        {
            if(m_StartupDelegate != null) 
                m_StartupDelegate();
        }

        public void Quit()
        {
            if(m_QuitDelegate != null) 
                m_QuitDelegate();
        }

        public void AdvancedSearchComplete(Search param0)
        {
            if(m_AdvancedSearchCompleteDelegate != null) 
                m_AdvancedSearchCompleteDelegate(param0);
        }

        public void AdvancedSearchStopped(Search param0)
        {
            if(m_AdvancedSearchStoppedDelegate != null) 
                m_AdvancedSearchStoppedDelegate(param0);
        }

        public void MAPILogonComplete()
        {
            if(m_MAPILogonCompleteDelegate != null) 
                m_MAPILogonCompleteDelegate();
        }
    }
}
