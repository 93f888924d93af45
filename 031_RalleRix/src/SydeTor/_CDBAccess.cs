/*
 * Declares the COM vtable of a database-access object. It can build connection strings from
 * server, database, user, password and protocol parts, and read those parts back out of one. It
 * can also open and close a server connection and create, check, drop and rename databases by
 * name. Many string and protocol arguments are ref In, Out, so the callee may rewrite them and the
 * caller then sees the new values. BuildConnectionString takes the same parts by value instead.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    /// <summary>
    /// Member order is vtable order; inserting or moving a method shifts every slot after it and
    /// breaks the calls that follow.
    /// </summary>
    [ComImport, Guid("4DB94AAF-44A2-5D09-A536-EDD27E7E9CE8"), TypeLibType(4304)]
    public interface _CDBAccess
    {
        /// <summary>
        /// Returns a CConnection. Every argument is optional: Server and Database default to an
        /// empty string and NetworkProtocol to npeDefault. UserID and Password have no stated
        /// default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CConnection CreateDatabase([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol);
        /// <summary>
        /// Takes the same parts as CreateDatabase plus NewDatabase, which is In only. Server,
        /// Database, UserID, Password and NetworkProtocol are ref, so the callee can change them
        /// while producing the returned string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetConnectionString([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol, [Optional, In] bool NewDatabase);
        /// <summary>
        /// Takes the parts by value, so nothing flows back to the caller except the returned BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string BuildConnectionString([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string Database, [MarshalAs(UnmanagedType.BStr), Optional, In] string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault);
        /// <summary>
        /// Only ServerName is required; Login and Password are optional, NetworkProtocol defaults
        /// to npeDefault and Silent to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool OpenConnection([MarshalAs(UnmanagedType.BStr), In] string ServerName, [MarshalAs(UnmanagedType.BStr), Optional, In] string Login, [MarshalAs(UnmanagedType.BStr), Optional, In] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault, [In] bool Silent = false);
        /// <summary>
        /// DropDB, DatabaseExists and RenameDB take database names only and report through a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool DropDB([MarshalAs(UnmanagedType.BStr), In] string DatabaseName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool DatabaseExists([MarshalAs(UnmanagedType.BStr), In] string DatabaseName);
        /// <summary>
        /// One connection string goes in and parts come back through five ref arguments, none
        /// optional, so the caller must pass a variable for each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ExtractConnectionStringInfo([MarshalAs(UnmanagedType.BStr), In] string ConnectionString, [MarshalAs(UnmanagedType.BStr), In, Out] ref string UserName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Password, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Server, [In, Out] ref NetworkProtocolEnum NetworkProtocol);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool RenameDB([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string NewDatabaseName);
    }
}
