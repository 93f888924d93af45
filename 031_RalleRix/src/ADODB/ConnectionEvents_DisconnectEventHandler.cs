/*
 * Delegate for Disconnect, taking only the status and the connection.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComVisible(false)]
    public delegate void ConnectionEvents_DisconnectEventHandler(ref EventStatusEnum adStatus, _Connection pConnection);
}
