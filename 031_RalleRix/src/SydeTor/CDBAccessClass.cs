#pragma warning disable 1591

namespace SydeTor
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;


    /// <summary>
    /// ComImport with ClassInterfaceType.None means the runtime creates the COM object when new is
    /// called and reaches its members only through the listed interfaces; FCanCreate marks the type
    /// as one that can be instantiated.
    /// </summary>
    [ComImport()]
    [Guid("978E478F-75C9-4EF7-BB95-B19E5C40E1CE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDBAccessClass : _CDBAccess, CDBAccess, _IDBManagement
    {

        /// <summary>
        /// Server and Database default to empty strings; UserID and Password are Optional with no
        /// stated default. All five arguments are ref with In and Out, so any value the COM side
        /// changes is copied back into the caller's variables after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CConnection CreateDatabase([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol);

        /// <summary>
        /// Takes the same five ref In/Out arguments as CreateDatabase, plus an In-only NewDatabase
        /// flag, which is the one argument here the call cannot change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetConnectionString([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol, [Optional, In] bool NewDatabase);

        /// <summary>
        /// Unlike GetConnectionString, every argument here is In-only and passed by value, so the
        /// caller's strings are never rewritten; NetworkProtocol takes a C# default of npeDefault.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string BuildConnectionString([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string Database, [MarshalAs(UnmanagedType.BStr), Optional, In] string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault);

        /// <summary>
        /// ServerName is the only required argument; Silent defaults to false, and the bool result
        /// is whatever the COM method returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool OpenConnection([MarshalAs(UnmanagedType.BStr), In] string ServerName, [MarshalAs(UnmanagedType.BStr), Optional, In] string Login, [MarshalAs(UnmanagedType.BStr), Optional, In] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault, [In] bool Silent = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool DropDB([MarshalAs(UnmanagedType.BStr), In] string DatabaseName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CloseConnection();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool DatabaseExists([MarshalAs(UnmanagedType.BStr), In] string DatabaseName);

        /// <summary>
        /// Works the opposite way to BuildConnectionString: the connection string goes in, and its
        /// parts come back through the five ref In/Out arguments. C# requires each of those
        /// variables to be assigned before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ExtractConnectionStringInfo([MarshalAs(UnmanagedType.BStr), In] string ConnectionString, [MarshalAs(UnmanagedType.BStr), In, Out] ref string UserName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Password, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Server, [In, Out] ref NetworkProtocolEnum NetworkProtocol);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool RenameDB([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string NewDatabaseName);
    }
}
