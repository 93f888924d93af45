/*
 * Delegate for a callback that receives one string and writes a string back through its ref
 * parameter.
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
    public delegate void __CBackup_SelectFolderEventHandler(string param0, ref string param1);
}
