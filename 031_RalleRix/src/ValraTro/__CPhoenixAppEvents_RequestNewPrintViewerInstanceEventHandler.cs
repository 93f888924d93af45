using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// The handler type that can assign a SyraLia.IPrintViewerForm to its ref argument, which hands
    /// that viewer object back to the COM caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref SyraLia.IPrintViewerForm PrintViewerForm);
}
