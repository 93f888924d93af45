// Sink helper of the _CustomTaskPaneEvents event interface, which its event provider in this part uses:
// the host calls it back for a custom task pane, and it forwards each call to the one delegate
// the provider set.
namespace Microsoft.Office.Core
{
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _CustomTaskPaneEvents_SinkHelper : _CustomTaskPaneEvents
    {
        public _CustomTaskPaneEvents_VisibleStateChangeEventHandler m_VisibleStateChangeDelegate;
        public _CustomTaskPaneEvents_DockPositionStateChangeEventHandler m_DockPositionStateChangeDelegate;
        public int m_dwCookie;

        public void VisibleStateChange(CustomTaskPane param0)
        {
            if (this.m_VisibleStateChangeDelegate != null)
            {
                this.m_VisibleStateChangeDelegate(param0);
            }
        }

        public void DockPositionStateChange(CustomTaskPane param0)
        {
            if (this.m_DockPositionStateChangeDelegate != null)
            {
                this.m_DockPositionStateChangeDelegate(param0);
            }
        }

        internal _CustomTaskPaneEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
