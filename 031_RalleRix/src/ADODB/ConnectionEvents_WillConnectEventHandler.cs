/*
 * Delegate for WillConnect, whose ref parameters let a handler rewrite the connect details.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComVisible(false)]
    public delegate void ConnectionEvents_WillConnectEventHandler(ref string ConnectionString, ref string UserID, ref string Password, ref int Options, ref EventStatusEnum adStatus, _Connection pConnection);
}
