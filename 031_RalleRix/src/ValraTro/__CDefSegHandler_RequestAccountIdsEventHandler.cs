/*
 * The handler type for RequestAccountIds: it receives the segment container and may fill or
 * replace the VBA.Collection of accounts, which goes back to the COM raiser by reference.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComVisible(false)]
    public delegate void __CDefSegHandler_RequestAccountIdsEventHandler([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection Accounts);
}
