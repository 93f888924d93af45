/*
 * Delegate for WillExecute, whose ref parameters let a handler rewrite the source text, cursor,
 * lock, options and status.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComVisible(false)]
    public delegate void ConnectionEvents_WillExecuteEventHandler(ref string Source, ref CursorTypeEnum CursorType, ref LockTypeEnum LockType, ref int Options, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection);
}
