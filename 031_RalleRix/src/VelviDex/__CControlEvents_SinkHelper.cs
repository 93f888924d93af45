/*
 * Receives COM callbacks for one event interface and forwards each one to the optional delegate
 * field of the same name; a callback whose delegate is null does nothing. Eleven delegate fields
 * sit alongside a cookie field. The object stays inert until other code assigns a delegate and
 * stores a cookie in m_dwCookie.
 */
namespace VelviDex
{
    using System.Runtime;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CControlEvents_SinkHelper : __CControlEvents
    {
        /// <summary>
        /// These fields are public so they can be set from outside; each callback reads only its
        /// own field.
        /// </summary>
        public __CControlEvents_EndFadeFxEventHandler m_EndFadeFxDelegate;
        public __CControlEvents_ValueChangeEventHandler m_ValueChangeDelegate;
        public __CControlEvents_ValidateEventHandler m_ValidateDelegate;
        public __CControlEvents_RequestDataSourceEventHandler m_RequestDataSourceDelegate;
        public __CControlEvents_KeyDownEventHandler m_KeyDownDelegate;
        public __CControlEvents_LockNotificationsEventHandler m_LockNotificationsDelegate;
        public __CControlEvents_ShowAssociatedFormEventHandler m_ShowAssociatedFormDelegate;
        public __CControlEvents_ValidateValueEventHandler m_ValidateValueDelegate;
        public __CControlEvents_RequestFoundationHelperEventHandler m_RequestFoundationHelperDelegate;
        public __CControlEvents_ExecuteActionEventHandler m_ExecuteActionDelegate;
        public __CControlEvents_LaunchAddFieldWizardEventHandler m_LaunchAddFieldWizardDelegate;
        public int m_dwCookie;
        
        /// <summary>
        /// param0 is passed by reference through to the delegate, so a value the handler assigns is
        /// what the caller gets back; with no handler, it stays as received.
        /// </summary>
        public void EndFadeFx(ref object param0)
        {
            if ((this.m_EndFadeFxDelegate != null))
            {
                this.m_EndFadeFxDelegate(ref param0);
            }
        }
        
        public void ValueChange(ref object param0)
        {
            if ((this.m_ValueChangeDelegate != null))
            {
                this.m_ValueChangeDelegate(ref param0);
            }
        }
        
        public void Validate(string param0)
        {
            if ((this.m_ValidateDelegate != null))
            {
                this.m_ValidateDelegate(param0);
            }
        }
        
        public void RequestDataSource(string param0, string param1, string param2, ref EvmeVio.IDataSource param3)
        {
            if ((this.m_RequestDataSourceDelegate != null))
            {
                this.m_RequestDataSourceDelegate(param0, param1, param2, ref param3);
            }
        }
        
        /// <summary>
        /// Only the first short is by reference, so a handler can change it, while any change to
        /// param1 stays local.
        /// </summary>
        public void KeyDown(ref short param0, short param1)
        {
            if ((this.m_KeyDownDelegate != null))
            {
                this.m_KeyDownDelegate(ref param0, param1);
            }
        }
        
        public void LockNotifications(bool param0)
        {
            if ((this.m_LockNotificationsDelegate != null))
            {
                this.m_LockNotificationsDelegate(param0);
            }
        }
        
        public void ShowAssociatedForm(string param0)
        {
            if ((this.m_ShowAssociatedFormDelegate != null))
            {
                this.m_ShowAssociatedFormDelegate(param0);
            }
        }
        
        /// <summary>
        /// param5 is the only value the handler can send back; with no handler, it keeps whatever
        /// the caller passed in.
        /// </summary>
        public void ValidateValue(object param0, EvmeVio.DataTypeEnum param1, int param2, bool param3, bool param4, ref bool param5)
        {
            if ((this.m_ValidateValueDelegate != null))
            {
                this.m_ValidateValueDelegate(param0, param1, param2, param3, param4, ref param5);
            }
        }
        
        /// <summary>
        /// A handler supplies the object by assigning param0; otherwise the reference is returned
        /// as it came, which may be null.
        /// </summary>
        public void RequestFoundationHelper(ref EvmeVio.IFoundationHelper param0)
        {
            if ((this.m_RequestFoundationHelperDelegate != null))
            {
                this.m_RequestFoundationHelperDelegate(ref param0);
            }
        }
        
        /// <summary>
        /// Returns a flag through param2 in the same way; param0 and param1 are passed on as
        /// received.
        /// </summary>
        public void ExecuteAction(object param0, object param1, ref bool param2)
        {
            if ((this.m_ExecuteActionDelegate != null))
            {
                this.m_ExecuteActionDelegate(param0, param1, ref param2);
            }
        }
        
        public void LaunchAddFieldWizard(string param0)
        {
            if ((this.m_LaunchAddFieldWizardDelegate != null))
            {
                this.m_LaunchAddFieldWizardDelegate(param0);
            }
        }
        
        /// <summary>
        /// All eleven delegates start null and the cookie starts at 0, so every callback is a no-op
        /// until something assigns a delegate.
        /// </summary>
        internal __CControlEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_EndFadeFxDelegate = null;
            m_ValueChangeDelegate = null;
            m_ValidateDelegate = null;
            m_RequestDataSourceDelegate = null;
            m_KeyDownDelegate = null;
            m_LockNotificationsDelegate = null;
            m_ShowAssociatedFormDelegate = null;
            m_ValidateValueDelegate = null;
            m_RequestFoundationHelperDelegate = null;
            m_ExecuteActionDelegate = null;
            m_LaunchAddFieldWizardDelegate = null;
        }
    }
}
