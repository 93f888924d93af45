/*
 * Hidden, COM-invisible interface gathering ten database connection and creation events for
 * managed subscribers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CDatabase_Event
    {
        event __CDatabase_BeforeConnectionClosedEventHandler BeforeConnectionClosed;
        /// <summary>
        /// ConnectionOpened handlers can change Result and the CLoginInfo; ConnectionClosed,
        /// Connecting and ConnectionFailed handlers only receive strings.
        /// </summary>
        event __CDatabase_ConnectionOpenedEventHandler ConnectionOpened;
        event __CDatabase_ConnectionClosedEventHandler ConnectionClosed;
        event __CDatabase_AfterConnectionClosedEventHandler AfterConnectionClosed;
        event __CDatabase_ConnectingEventHandler Connecting;
        event __CDatabase_ConnectionFailedEventHandler ConnectionFailed;
        event __CDatabase_DatabaseCreatedEventHandler DatabaseCreated;
        event __CDatabase_BeforeCreateDatabaseEventHandler BeforeCreateDatabase;
        /// <summary>
        /// BeforeOpenDatabase handlers see the connection string and can set Cancel.
        /// </summary>
        event __CDatabase_BeforeOpenDatabaseEventHandler BeforeOpenDatabase;
        event __CDatabase_BeforeUpdateDatabaseEventHandler BeforeUpdateDatabase;
    }
}
