/*
 * Delegate for a callback that receives a string and two objects and may replace the caller's
 * VBA.Collection through ref.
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
    public delegate void __CBackup_RequestAdditionalFilesEventHandler(ref VBA.Collection param0, string param1, object param2, object param3);
}
