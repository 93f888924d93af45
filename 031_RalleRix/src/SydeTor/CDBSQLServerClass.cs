namespace SydeTor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Class CDBSQLServerClass. This class cannot be inherited.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C0931819-0EC0-4E7D-8494-B2E8741ACBBE")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDBSQLServerClass : _CDBSQLServer, CDBSQLServer, _IDBManagement
    {
        /// <summary>
        /// Gets the edition from connection.
        /// </summary>
        /// <param name="Connection">The DynaData Connection.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6008000E)]
        extern public virtual SQLServerEngineEdition GetEditionFromConnection([In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection @Connection);

        /// <summary>
        /// Gets the edition of the server.
        /// </summary>
        /// <param name="ServerName">The Server Name</param>
        /// <param name="Login">The login Credential</param>
        /// <param name="Password">The login Password Credential </param>
        /// <param name="NetworkProtocol">The connection NetworkProtocol</param>
        /// <param name="Silent">If set to <c>true</c> skip all message boxes but returns this error through the hresult.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6008000F)]
        extern public virtual SQLServerEngineEdition GetEdition([In, MarshalAs(UnmanagedType.BStr)] string @ServerName, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Login, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Password, [In] NetworkProtocolEnum @NetworkProtocol= NetworkProtocolEnum.npeDefault, [In] bool @Silent= false);

        /// <summary>
        /// Creates a Database object
        /// </summary>
        /// <param name="Server">The server name.</param>
        /// <param name="Database">The database name.</param>
        /// <param name="UserID">The user ID.</param>
        /// <param name="Password">The password login.</param>
        /// <param name="NetworkProtocol">The network protocol</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual SysaFen.CConnection CreateDatabase([In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum @NetworkProtocol);

        /// <summary>
        /// Gets the connection string.
        /// </summary>
        /// <param name="Server">The server name.</param>
        /// <param name="Database">The database name.</param>
        /// <param name="UserID">The user ID.</param>
        /// <param name="Password">The password login.</param>
        /// <param name="NetworkProtocol">The network protocol</param>
        /// <param name="NewDatabase">if set to <c>true</c> define the connection to a new Database.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string GetConnectionString([In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum @NetworkProtocol, [In, Optional] bool @NewDatabase);

        /// <summary>
        /// Builds the connection string.
        /// </summary>
        /// <param name="Server">The server name.</param>
        /// <param name="Database">The database name.</param>
        /// <param name="UserID">The user ID.</param>
        /// <param name="Password">The password login.</param>
        /// <param name="NetworkProtocol">The network protocol</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string BuildConnectionString([In, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string @Server, [In, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string @Database, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @UserID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Password, [In] NetworkProtocolEnum @NetworkProtocol= NetworkProtocolEnum.npeDefault);

        /// <summary>
        /// Opens the connection.
        /// </summary>
        /// <param name="ServerName">The server name.</param>
        /// <param name="Login">The login Credential</param>
        /// <param name="Password">The login password credential</param>
        /// <param name="NetworkProtocol">The connection netprotocol.</param>
        /// <param name="Silent">if set to <c>true</c> skip all message boxes but returns this error through the hresult.</param>
        /// <returns>System.Boolean.</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual bool OpenConnection([In, MarshalAs(UnmanagedType.BStr)] string @ServerName, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Login, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Password, [In] NetworkProtocolEnum @NetworkProtocol= NetworkProtocolEnum.npeDefault, [In] bool @Silent= false);

        /// <summary>
        /// Drops the Database.
        /// </summary>
        /// <param name="DatabaseName">Name of the database.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual bool DropDB([In, MarshalAs(UnmanagedType.BStr)] string @DatabaseName);

        /// <summary>
        /// Closes the connection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual void CloseConnection();

        /// <summary>
        /// Determines whether the specified database name exists.
        /// </summary>
        /// <param name="DatabaseName">Name of the database.</param>
        /// <returns><c>true</c> if [is database exists] [the specified database name]; otherwise, <c>false</c>.</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual bool DatabaseExists([In, MarshalAs(UnmanagedType.BStr)] string @DatabaseName);

        /// <summary>
        /// Extracts the connection string information.
        /// </summary>
        /// <param name="ConnectionString">The connection string.</param>
        /// <param name="UserName">Name of the user.</param>
        /// <param name="Password">The password.</param>
        /// <param name="Database">The database name.</param>
        /// <param name="Server">The server name.</param>
        /// <param name="NetworkProtocol">The network protocol.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual void ExtractConnectionStringInfo([In, MarshalAs(UnmanagedType.BStr)] string @ConnectionString, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @UserName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, MarshalAs(UnmanagedType.BStr)]ref  string @Server, [In, Out] ref NetworkProtocolEnum @NetworkProtocol);

        /// <summary>
        /// Renames the Select name of DB.
        /// </summary>
        /// <param name="DatabaseName">Name of the database.</param>
        /// <param name="NewDatabaseName">New name of the database.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual bool RenameDB([In, MarshalAs(UnmanagedType.BStr)] string @DatabaseName, [In, MarshalAs(UnmanagedType.BStr)] string @NewDatabaseName);
    }
}
