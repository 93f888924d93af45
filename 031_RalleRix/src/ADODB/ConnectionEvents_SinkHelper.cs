/*
 * Each method here forwards an event call to a stored delegate, or does nothing when that delegate
 * is null. The delegates and the cookie are public fields written from outside, so the sink holds
 * no logic beyond the null checks. Ref arguments are passed on by ref, so changes a handler makes
 * flow back to the COM caller.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    /// <summary>
    /// The sink that ConnectionEvents_EventProvider advises: each call of the connection's event
    /// interface goes to the handler the provider stored in the matching field.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ConnectionEvents_SinkHelper : ConnectionEvents
    {
        /// <summary>
        /// Holds the value stored for this sink. In the connection-point pattern, the cookie
        /// returned by Advise is what Unadvise takes back, so it must stay paired with this
        /// instance.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// There is one field per event. A null field means no handler, and the matching method
        /// then returns without touching adStatus.
        /// </summary>
        public ConnectionEvents_InfoMessageEventHandler m_InfoMessageDelegate;
        public ConnectionEvents_BeginTransCompleteEventHandler m_BeginTransCompleteDelegate;
        public ConnectionEvents_CommitTransCompleteEventHandler m_CommitTransCompleteDelegate;
        public ConnectionEvents_RollbackTransCompleteEventHandler m_RollbackTransCompleteDelegate;
        public ConnectionEvents_WillExecuteEventHandler m_WillExecuteDelegate;
        public ConnectionEvents_ExecuteCompleteEventHandler m_ExecuteCompleteDelegate;
        public ConnectionEvents_WillConnectEventHandler m_WillConnectDelegate;
        public ConnectionEvents_ConnectCompleteEventHandler m_ConnectCompleteDelegate;
        public ConnectionEvents_DisconnectEventHandler m_DisconnectDelegate;
        public void InfoMessage(Error pError, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            // The null check keeps an event with no subscriber from raising NullReferenceException
            // into the COM caller.
            if (m_InfoMessageDelegate != null)
                m_InfoMessageDelegate(pError, ref adStatus, pConnection);
        }
        /// <summary>
        /// TransactionLevel is passed by value, so only adStatus can be changed by the handler.
        /// </summary>
        public void BeginTransComplete(int TransactionLevel, Error pError, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            if (m_BeginTransCompleteDelegate != null)
                m_BeginTransCompleteDelegate(TransactionLevel, pError, ref adStatus, pConnection);
        }
        public void CommitTransComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            if (m_CommitTransCompleteDelegate != null)
                m_CommitTransCompleteDelegate(pError, ref adStatus, pConnection);
        }
        public void RollbackTransComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            if (m_RollbackTransCompleteDelegate != null)
                m_RollbackTransCompleteDelegate(pError, ref adStatus, pConnection);
        }
        public void WillExecute(ref string Source, ref CursorTypeEnum CursorType, ref LockTypeEnum LockType, ref int Options, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection)
        {
            // Every ref argument goes on as ref. A handler that rewrites Source, CursorType,
            // LockType, Options or adStatus therefore changes what the caller sees after the call
            // returns.
            if (m_WillExecuteDelegate != null)
                m_WillExecuteDelegate(ref Source, ref CursorType, ref LockType, ref Options, ref adStatus, pCommand, pRecordset, pConnection);
        }
        /// <summary>
        /// RecordsAffected is a plain int here, so a handler can read it but not alter it.
        /// </summary>
        public void ExecuteComplete(int RecordsAffected, Error pError, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection)
        {
            if (m_ExecuteCompleteDelegate != null)
                m_ExecuteCompleteDelegate(RecordsAffected, pError, ref adStatus, pCommand, pRecordset, pConnection);
        }
        public void WillConnect(ref string ConnectionString, ref string UserID, ref string Password, ref int Options, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            // The same holds for the connect details: a replaced ConnectionString, UserID,
            // Password or Options is visible to the caller once the handler returns.
            if (m_WillConnectDelegate != null)
                m_WillConnectDelegate(ref ConnectionString, ref UserID, ref Password, ref Options, ref adStatus, pConnection);
        }
        public void ConnectComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection)
        {
            if (m_ConnectCompleteDelegate != null)
                m_ConnectCompleteDelegate(pError, ref adStatus, pConnection);
        }
        public void Disconnect(ref EventStatusEnum adStatus, _Connection pConnection)
        {
            // Disconnect passes only the status and the connection, yet a handler can still set
            // adStatus.
            if (m_DisconnectDelegate != null)
                m_DisconnectDelegate(ref adStatus, pConnection);
        }
    }
}
