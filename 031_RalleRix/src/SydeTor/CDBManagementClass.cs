/*
 * Declares a COM coclass whose methods are all carried out by the registered COM server. Creating
 * it with new activates the object named by the Guid attribute. Its calls do three jobs: turn
 * separate DBMS, server, database, login and protocol values into a connection string, split a
 * connection string back into those values, and open or create a database that comes back as a
 * SysaFen.CConnection. Strings cross as BSTRs, and each ref parameter is copied in and copied
 * back, so the callee can change the caller's variable.
 */
namespace SydeTor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Class CDBManagementClass. This class cannot be inherited.
    /// </summary>
    [ComImport]
    [Guid("5C6EB55F-CDE2-4EF4-9364-D7E3E281AA48")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CDBManagementClass : _CDBManagement, CDBManagement
    {
        /// <summary>
        /// All five ref arguments are both input and output, so after the call the caller's
        /// variables hold whatever the COM object wrote into them; DBMS is passed by value and is
        /// not returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080001)]
        extern public virtual void ExtractConnectionStringInfo([In] SysaFen.DBMSEnum @DBMS, [In, MarshalAs(UnmanagedType.BStr)] string @ConnectionString, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @UserName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out] ref NetworkProtocolEnum @NetworkProtocol);
        /// <summary>
        /// Unlike BuildConnectionString, every part except DBMS and NewDatabase is ref, so the
        /// callee may change Server, Database, credentials or protocol. When omitted, Server and
        /// Database start empty, the protocol starts as npeDefault and NewDatabase as false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080002)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string GetConnectionString([In] SysaFen.DBMSEnum @DBMS, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum @NetworkProtocol, [In] bool @NewDatabase= false);
        /// <summary>
        /// Every part is passed by value, so nothing is written back and only the returned string
        /// carries the result; an omitted Server or Database is an empty string and an omitted
        /// protocol is npeDefault.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080003)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string BuildConnectionString([In] SysaFen.DBMSEnum @DBMS, [In, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string @Server, [In, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string @Database, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @UserID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string @Password, [In] NetworkProtocolEnum @NetworkProtocol= NetworkProtocolEnum.npeDefault);
        /// <summary>
        /// Opens from a finished connection string rather than separate parts; an omitted TimeOut
        /// is 30 and an omitted Silent is false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual SysaFen.CConnection OpenDatabaseEx([In, MarshalAs(UnmanagedType.BStr)] string @ConnectionString, [In] int @TimeOut= 30, [In] bool @Silent= false);
        /// <summary>
        /// Even DBMS is ref here, so after the call the caller's DBMS, server, database,
        /// credentials and protocol may differ from what was passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual SysaFen.CConnection OpenDatabase([In, Out] ref SysaFen.DBMSEnum @DBMS, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum @NetworkProtocol, [In] int @TimeOut= 30, [In] bool @Silent= false);
        /// <summary>
        /// The connection string is read-only, but Server and Database are ref and can receive
        /// values from the callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual SysaFen.CConnection OpenDatabaseFromConnectionString([In, MarshalAs(UnmanagedType.BStr)] string @ConnectionString, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In] int @TimeOut= 30, [In] bool @Silent= false);
        /// <summary>
        /// Uses the same ref parameters as GetConnectionString without NewDatabase, and returns a
        /// connection instead of a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual SysaFen.CConnection CreateDatabase([In] SysaFen.DBMSEnum @DBMS, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Server, [In, Out, Optional, DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string @Database, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string @Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum @NetworkProtocol);

        /// <summary>
        /// Gets the database MS.
        /// </summary>
        /// <param name="ConnectionString">The connection string.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080009)]
        extern public virtual SysaFen.DBMSEnum GetDBMSFromConnectionString([In, MarshalAs(UnmanagedType.BStr)] string @ConnectionString);
    }
}
