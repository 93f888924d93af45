/*
 * Receives explorer event calls through the ExplorerEvents interface and forwards each one to the
 * delegate field of the same name, skipping the call when that field is null. The delegates and
 * the cookie are public fields that outside code sets after creating the helper with the internal
 * constructor, so one helper can forward any mix of these events.
 */
namespace Microsoft.Office.Interop.Outlook
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None stops COM from generating a class interface, so COM callers reach
    /// this object only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ExplorerEvents_SinkHelper : ExplorerEvents
    {
        public ExplorerEvents_ActivateEventHandler m_ActivateDelegate;
        public ExplorerEvents_FolderSwitchEventHandler m_FolderSwitchDelegate;
        public ExplorerEvents_BeforeFolderSwitchEventHandler m_BeforeFolderSwitchDelegate;
        public ExplorerEvents_ViewSwitchEventHandler m_ViewSwitchDelegate;
        public ExplorerEvents_BeforeViewSwitchEventHandler m_BeforeViewSwitchDelegate;
        public ExplorerEvents_DeactivateEventHandler m_DeactivateDelegate;
        public ExplorerEvents_SelectionChangeEventHandler m_SelectionChangeDelegate;
        public ExplorerEvents_CloseEventHandler m_CloseDelegate;
        /// <summary>
        /// The constructor sets this to zero and nothing in this class reads it, so it holds only
        /// what outside code stores here.
        /// </summary>
        public int m_dwCookie;

        public void Activate()
        {
            if (this.m_ActivateDelegate != null)
            {
                this.m_ActivateDelegate();
            }
        }

        public void FolderSwitch()
        {
            if (this.m_FolderSwitchDelegate != null)
            {
                this.m_FolderSwitchDelegate();
            }
        }

        /// <summary>
        /// param1 is passed by ref so that a handler's assignment reaches the event source; with no
        /// handler set it comes back unchanged.
        /// </summary>
        public void BeforeFolderSwitch(object param0, ref bool param1)
        {
            if (this.m_BeforeFolderSwitchDelegate != null)
            {
                this.m_BeforeFolderSwitchDelegate(param0, ref param1);
            }
        }

        public void ViewSwitch()
        {
            if (this.m_ViewSwitchDelegate != null)
            {
                this.m_ViewSwitchDelegate();
            }
        }

        public void BeforeViewSwitch(object param0, ref bool param1)
        {
            if (this.m_BeforeViewSwitchDelegate != null)
            {
                this.m_BeforeViewSwitchDelegate(param0, ref param1);
            }
        }

        public void Deactivate()
        {
            if (this.m_DeactivateDelegate != null)
            {
                this.m_DeactivateDelegate();
            }
        }

        public void SelectionChange()
        {
            if (this.m_SelectionChangeDelegate != null)
            {
                this.m_SelectionChangeDelegate();
            }
        }

        public void Close()
        {
            if (this.m_CloseDelegate != null)
            {
                this.m_CloseDelegate();
            }
        }

        /// <summary>
        /// The constructor is internal, so helpers are created only inside this assembly. Every
        /// field starts cleared, which makes each forwarding method a no-op until a delegate is
        /// assigned.
        /// </summary>
        internal ExplorerEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ActivateDelegate = null;
            this.m_FolderSwitchDelegate = null;
            this.m_BeforeFolderSwitchDelegate = null;
            this.m_ViewSwitchDelegate = null;
            this.m_BeforeViewSwitchDelegate = null;
            this.m_DeactivateDelegate = null;
            this.m_SelectionChangeDelegate = null;
            this.m_CloseDelegate = null;
        }
    }
}
