/*
 * Acts as a COM event sink for navigation-group notifications: each interface method forwards its
 * call to the delegate held in the matching public field, and does nothing while that field is
 * null. The delegates and m_dwCookie are public fields that owning code sets after construction,
 * and the internal constructor limits creation to this assembly.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Permissions;
namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented event interface to COM, with no
    /// generated class interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class NavigationGroupsEvents_12_SinkHelper : NavigationGroupsEvents_12
    {
        public NavigationGroupsEvents_12_SelectedChangeEventHandler m_SelectedChangeDelegate;
        public NavigationGroupsEvents_12_NavigationFolderAddEventHandler m_NavigationFolderAddDelegate;
        public NavigationGroupsEvents_12_NavigationFolderRemoveEventHandler m_NavigationFolderRemoveDelegate;
        public int m_dwCookie;
        public void SelectedChange(NavigationFolder aNavigationFolder)
        {
            if (this.m_SelectedChangeDelegate != null)
            {
                this.m_SelectedChangeDelegate(aNavigationFolder);
            }
        }
        public void NavigationFolderAdd(NavigationFolder aNavigationFolder)
        {
            if (this.m_NavigationFolderAddDelegate != null)
            {
                this.m_NavigationFolderAddDelegate(aNavigationFolder);
            }
        }
        public void NavigationFolderRemove()
        {
            if (this.m_NavigationFolderRemoveDelegate != null)
            {
                this.m_NavigationFolderRemoveDelegate();
            }
        }
        /// <summary>
        /// Starts with a zero cookie and no delegates, so every event is ignored until a delegate
        /// is assigned.
        /// </summary>
        internal NavigationGroupsEvents_12_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_SelectedChangeDelegate = null;
            this.m_NavigationFolderAddDelegate = null;
            this.m_NavigationFolderRemoveDelegate = null;
        }
    }
}
