/*
 * Delegate for ExecuteComplete, carrying the affected-row count, error, status and the objects
 * involved.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComVisible(false)]
    public delegate void ConnectionEvents_ExecuteCompleteEventHandler(int RecordsAffected, Error pError, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection);
}
