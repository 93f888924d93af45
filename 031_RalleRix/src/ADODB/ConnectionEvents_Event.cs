/*
 * Declares the .NET event form of ConnectionEvents. ComEventInterface names the source interface
 * and ConnectionEvents_EventProvider, the class that implements adding and removing handlers.
 * FHidden marks the interface hidden in a type library, and ComVisible(false) keeps it out of COM.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    [ComEventInterface(typeof(ConnectionEvents), typeof(ConnectionEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface ConnectionEvents_Event
    {
        /// <summary>
        /// Each event uses the delegate type that matches the ConnectionEvents method of the same
        /// name.
        /// </summary>
        event ConnectionEvents_InfoMessageEventHandler InfoMessage;
        event ConnectionEvents_BeginTransCompleteEventHandler BeginTransComplete;
        event ConnectionEvents_CommitTransCompleteEventHandler CommitTransComplete;
        event ConnectionEvents_RollbackTransCompleteEventHandler RollbackTransComplete;
        event ConnectionEvents_WillExecuteEventHandler WillExecute;
        event ConnectionEvents_ExecuteCompleteEventHandler ExecuteComplete;
        event ConnectionEvents_WillConnectEventHandler WillConnect;
        event ConnectionEvents_ConnectCompleteEventHandler ConnectComplete;
        event ConnectionEvents_DisconnectEventHandler Disconnect;
    }
}
