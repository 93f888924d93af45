/*
 * Declares the six backup events a C# caller can subscribe to on CBackup; ComVisible(false) keeps
 * this interface out of what COM sees.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime;
using System.Collections;
using System.Windows.Forms;
using System.Runtime.InteropServices.ComTypes;

namespace QuabeVik
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CBackup_Event
    {
        /// <summary>
        /// Each event shares its name with a DispId method of __CBackup, from UpdateProgress at 1
        /// to SelectFolder at 6.
        /// </summary>
        event __CBackup_UpdateProgressEventHandler UpdateProgress;
        event __CBackup_ShowMessageEventHandler ShowMessage;
        event __CBackup_DatabaseCorruptionFoundEventHandler DatabaseCorruptionFound;
        event __CBackup_RequestAdditionalFilesEventHandler RequestAdditionalFiles;
        event __CBackup_RestoreAdditionalFilesEventHandler RestoreAdditionalFiles;
        event __CBackup_SelectFolderEventHandler SelectFolder;
    }
}
