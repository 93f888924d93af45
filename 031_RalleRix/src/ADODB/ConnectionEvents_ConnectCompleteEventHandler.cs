/*
 * Delegate for ConnectComplete, matching the interface method's arguments.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComVisible(false)]
    public delegate void ConnectionEvents_ConnectCompleteEventHandler(Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
}
