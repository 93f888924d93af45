/*
 * Declares the dispatch interface that a connection calls back on, with one method per event. Each
 * method is tagged with the dispatch ID the COM caller uses. ConnectionEvents_SinkHelper
 * implements it, and ConnectionEvents_Event exposes the same events as .NET events.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
    /// <summary>
    /// Because this is IDispatch-only, calls arrive by DispId, so the IDs, not the member order,
    /// pick the method.
    /// </summary>
    [ComImport, Guid("00000400-0000-0010-8000-00AA006D2EA4"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ConnectionEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        void InfoMessage(Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void BeginTransComplete(int TransactionLevel, Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
        /// <summary>
        /// CommitTransComplete is DispId 3 and RollbackTransComplete is 2, the reverse of their
        /// order here. Swapping the IDs would send each event to the other handler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void CommitTransComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void RollbackTransComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
        /// <summary>
        /// The ref parameters, such as Source and adStatus, let a handler change values that the
        /// caller reads back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void WillExecute(ref string Source, ref CursorTypeEnum CursorType, ref LockTypeEnum LockType, ref int Options, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ExecuteComplete(int RecordsAffected, Error pError, ref EventStatusEnum adStatus, _Command pCommand, _Recordset pRecordset, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void WillConnect(ref string ConnectionString, ref string UserID, ref string Password, ref int Options, ref EventStatusEnum adStatus, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void ConnectComplete(Error pError, ref EventStatusEnum adStatus, _Connection pConnection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void Disconnect(ref EventStatusEnum adStatus, _Connection pConnection);
    }
}
