// Sink helper of the FoldersEvents event interface, which its event provider in this part uses:
// the host calls it back for a folder collection, and it forwards each call to the one delegate
// the provider set.
namespace Microsoft.Office.Interop.Outlook
{
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class FoldersEvents_SinkHelper : FoldersEvents
    {
        public FoldersEvents_FolderAddEventHandler m_FolderAddDelegate;
        public FoldersEvents_FolderChangeEventHandler m_FolderChangeDelegate;
        public FoldersEvents_FolderRemoveEventHandler m_FolderRemoveDelegate;
        public int m_dwCookie;

        public void FolderAdd(MAPIFolder param0)
        {
            if (this.m_FolderAddDelegate != null)
            {
                this.m_FolderAddDelegate(param0);
            }
        }

        public void FolderChange(MAPIFolder param0)
        {
            if (this.m_FolderChangeDelegate != null)
            {
                this.m_FolderChangeDelegate(param0);
            }
        }

        public void FolderRemove()
        {
            if (this.m_FolderRemoveDelegate != null)
            {
                this.m_FolderRemoveDelegate();
            }
        }

        internal FoldersEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
