/*
 * Declares .NET bindings for a COM type library: one creatable class, four dual interfaces and two
 * enums, with no managed logic of their own. Every method is an extern InternalCall, so the
 * runtime forwards each call to the COM object and marshals strings as BSTRs and interface
 * arguments as COM interface pointers. Parameters marked ref with In and Out are copied back after
 * the call, so those methods read the caller's variables and may overwrite them. Connections
 * returned by the database-opening members have type SysaFen.CConnection, and
 * _CDBSQLServer.GetEditionFromConnection accepts that same type.
 */
namespace SydeTor
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because of ComImport and FCanCreate, constructing this class with new makes the runtime
    /// create the COM object registered under this Guid. ClassInterface None means no extra class
    /// interface is generated, so callers reach its members only through the interfaces it lists.
    /// </summary>
    [ComImport, Guid("221DA67A-2988-480F-83B3-0215520D9E23"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class IDBManagementClass : _IDBManagement, IDBManagement
    {
        /// <summary>
        /// Every parameter is ref with In and Out, so C# callers pass variables, or omit arguments
        /// and let the compiler supply temporaries. Server and Database default to an empty string.
        /// UserID and Password have no default value and arrive as null when omitted. Any value the
        /// COM side writes to these parameters is copied back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CConnection CreateDatabase([Optional, DefaultParameterValue(""), In, Out, MarshalAs(UnmanagedType.BStr)] ref string Server, [Optional, DefaultParameterValue(""), In, Out, MarshalAs(UnmanagedType.BStr)] ref string Database, [Optional, In, Out, MarshalAs(UnmanagedType.BStr)] ref string UserID, [Optional, In, Out, MarshalAs(UnmanagedType.BStr)] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol);
        /// <summary>
        /// Takes the same ref parameters as CreateDatabase, plus NewDatabase as an In-only flag.
        /// NewDatabase is marked Optional without a default value, so it is passed as false when
        /// omitted.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070006)]
        public virtual extern string GetConnectionString([In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Server, [MarshalAs(UnmanagedType.BStr), In, Out, Optional, DefaultParameterValue("")] ref string Database, [MarshalAs(UnmanagedType.BStr), In, Out, Optional] ref string UserID, [MarshalAs(UnmanagedType.BStr), In, Out, Optional] ref string Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum NetworkProtocol, [In, Optional] bool NewDatabase);
        /// <summary>
        /// Unlike GetConnectionString, every parameter here is In only and passed by value, so the
        /// caller's variables are never changed and no ref temporaries are needed. Only the
        /// returned BSTR carries the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60070007)]
        public virtual extern string BuildConnectionString([Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string Server, [Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string Database, [MarshalAs(UnmanagedType.BStr), In, Optional] string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault);
        /// <summary>
        /// ServerName is required. Login and Password may be omitted, in which case they are null.
        /// NetworkProtocol defaults to npeDefault and Silent to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070008)]
        public virtual extern bool OpenConnection([In, MarshalAs(UnmanagedType.BStr)] string ServerName, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Login, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault, [In] bool Silent = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070009)]
        public virtual extern bool DropDB([In, MarshalAs(UnmanagedType.BStr)] string DatabaseName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000a)]
        public virtual extern void CloseConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000b)]
        public virtual extern bool DatabaseExists([In, MarshalAs(UnmanagedType.BStr)] string DatabaseName);
        /// <summary>
        /// ConnectionString is the only input. The five ref In/Out parameters act as outputs, so
        /// the caller must supply variables to receive them. Their current values are also passed
        /// in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000c)]
        public virtual extern void ExtractConnectionStringInfo([In, MarshalAs(UnmanagedType.BStr)] string ConnectionString, [MarshalAs(UnmanagedType.BStr), In, Out] ref string UserName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Password, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Server, [In, Out] ref NetworkProtocolEnum NetworkProtocol);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000d)]
        public virtual extern bool RenameDB([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string NewDatabaseName);
    }

    /// <summary>
    /// Hidden dual interface. Because a ComImport interface without an InterfaceType attribute is
    /// treated as dual, the declaration order of its members fixes their vtable slots. Reordering
    /// or inserting members would make calls land on the wrong COM method, even though the DispIds
    /// stay the same.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("EFD9270F-9614-4A88-A92E-5D761EFE1CE5")]
    public interface _CDBManagement
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070001)]
        void ExtractConnectionStringInfo([In] SysaFen.DBMSEnum DBMS, [In, MarshalAs(UnmanagedType.BStr)] string ConnectionString, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string UserName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Password, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Database, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Server, [In, Out] ref NetworkProtocolEnum NetworkProtocol);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070002)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetConnectionString([In] SysaFen.DBMSEnum DBMS, [MarshalAs(UnmanagedType.BStr), In, Out, Optional, DefaultParameterValue("")] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [Optional, MarshalAs(UnmanagedType.BStr), In, Out] ref string UserID, [Optional, In, Out, MarshalAs(UnmanagedType.BStr)] ref string Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum NetworkProtocol, [In] bool NewDatabase = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60070003)]
        string BuildConnectionString([In] SysaFen.DBMSEnum DBMS, [Optional, In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Server, [Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string Database, [In, Optional, MarshalAs(UnmanagedType.BStr)] string UserID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault);
        /// <summary>
        /// TimeOut defaults to 30 and Silent to false through DefaultParameterValue, so a call with
        /// only a connection string sends 30 and false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60070004)]
        SysaFen.CConnection OpenDatabaseEx([MarshalAs(UnmanagedType.BStr), In] string ConnectionString, [In, Optional, DefaultParameterValue(30)] int TimeOut, [Optional, In, DefaultParameterValue(false)] bool Silent);
        /// <summary>
        /// DBMS is ref In/Out here, unlike its In-only use in the other members, so the COM side
        /// can change the caller's DBMS variable along with the server, database and credential
        /// values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CConnection OpenDatabase([In, Out] ref SysaFen.DBMSEnum DBMS, [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Password, [Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault), In, Out] ref NetworkProtocolEnum NetworkProtocol, [In] int TimeOut = 30, [In] bool Silent = false);
        /// <summary>
        /// Server and Database are ref In/Out and default to an empty string when omitted. TimeOut
        /// and Silent are In only, with the same defaults of 30 and false as OpenDatabaseEx.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CConnection OpenDatabaseFromConnectionString([MarshalAs(UnmanagedType.BStr), In] string ConnectionString, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In, Out] ref string Database, [Optional, DefaultParameterValue(30), In] int TimeOut, [Optional, In, DefaultParameterValue(false)] bool Silent);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SysaFen.CConnection CreateDatabase([In] SysaFen.DBMSEnum DBMS, [Optional, In, Out, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] ref string Server, [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Database, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string UserID, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string Password, [In, Out, Optional, DefaultParameterValue(NetworkProtocolEnum.npeDefault)] ref NetworkProtocolEnum NetworkProtocol);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070009)]
        SysaFen.DBMSEnum GetDBMSFromConnectionString([MarshalAs(UnmanagedType.BStr), In] string ConnectionString);
    }

    /// <summary>
    /// The explicit values start at 1, so default(SQLServerEngineEdition), which is 0, matches no
    /// named member. Code that switches on this type should allow for that case.
    /// </summary>
    [Guid("98AC8A23-B90A-4948-95B3-577860ED77BB")]
    public enum SQLServerEngineEdition
    {
        sseePersonalOrDesktopEngine = 1,
        sseeStandard = 2,
        sseeEnterpriseOrDeveloper = 3,
        sseeExpress = 4,
        /// <summary>
        /// Returned by the edition queries as the fallback that is not one of the four named
        /// editions.
        /// </summary>
        sseeUnknown = 5
    }

    /// <summary>
    /// Hidden dual interface with two ways to get the same result. GetEditionFromConnection reuses
    /// an existing connection object. GetEdition takes server and login details, with the same
    /// optional parameters and defaults as OpenConnection.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("621E4D60-DFA0-46E0-BA55-9394794A46D3")]
    public interface _CDBSQLServer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000e)]
        SQLServerEngineEdition GetEditionFromConnection([MarshalAs(UnmanagedType.Interface), In] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000f)]
        SQLServerEngineEdition GetEdition([MarshalAs(UnmanagedType.BStr), In] string ServerName, [Optional, In, MarshalAs(UnmanagedType.BStr)] string Login, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Password, [In] NetworkProtocolEnum NetworkProtocol = NetworkProtocolEnum.npeDefault, [In] bool Silent = false);
    }

    /// <summary>
    /// No explicit values are given, so the members number 0 to 5 in declaration order. For
    /// example, npeTCPIP is 2.
    /// </summary>
    [Guid("9319A756-048B-40C2-B926-BE20D7D3296D")]
    public enum NetworkProtocolEnum
    {
        /// <summary>
        /// Has value 0, so default(NetworkProtocolEnum) equals npeDefault, and so do the
        /// DefaultParameterValue attributes used throughout this file.
        /// </summary>
        npeDefault,
        npeNamedPipes,
        npeTCPIP,
        npeSPXIPX,
        npeBanyanVines,
        npeMultiProtocol
    }

    /// <summary>
    /// Hidden dual interface. The document can come from an MSXML2.IXMLDOMDocument2 through
    /// LoadDocument, or from a file through LoadFile. Save takes both a file name and a server
    /// name.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("5192F8E7-D9D3-4D75-9BC2-32D8F7E391A5")]
    public interface _CDBAuth
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070004)]
        bool LoadDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070005)]
        bool LoadFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070006)]
        void Save([MarshalAs(UnmanagedType.BStr), In] string FileName, [MarshalAs(UnmanagedType.BStr), In] string ServerName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070007)]
        bool FindServer([In, MarshalAs(UnmanagedType.BStr)] string ServerName);
        /// <summary>
        /// Takes one BSTR and returns a new BSTR. Nothing is passed by reference, so the argument
        /// is left unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60070008)]
        string EncryptPassword([MarshalAs(UnmanagedType.BStr), In] string Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x60070009)]
        string DecryptPassword([MarshalAs(UnmanagedType.BStr), In] string Key);
    }

    /// <summary>
    /// Extends IEnumerable so that C# foreach works over the COM collection.
    /// </summary>
    [ComImport, Guid("BAD36B06-CBFC-4DDD-8717-73E8278073B6"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
    public interface _CRecentDatabases : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum id. The custom marshaler wraps the IEnumVARIANT
        /// the COM object returns as a .NET IEnumerator. The new modifier hides
        /// IEnumerable.GetEnumerator with this COM-backed version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Builds an entry from three separate values. AddRecentDatabase instead takes an existing
        /// CRecentDatabase interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070005)]
        void Add([In] SysaFen.DBMSEnum DBMS, [MarshalAs(UnmanagedType.BStr), In] string Server, [MarshalAs(UnmanagedType.BStr), In] string Database);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070006)]
        void AddRecentDatabase([MarshalAs(UnmanagedType.Interface), In] CRecentDatabase RecentDatabase);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070007)]
        bool LoadDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070008)]
        bool Load([MarshalAs(UnmanagedType.BStr), In] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60070009)]
        bool Save([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Index is marshaled as a VARIANT by reference, so any value the marshaler can convert to
        /// a VARIANT is accepted, and the COM side may write back to it. How the index is read is
        /// up to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000a)]
        void Remove([MarshalAs(UnmanagedType.Struct), In, Out] ref object Index);
        /// <summary>
        /// Uses the same by-reference VARIANT Index as Remove and reports the result as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6007000b)]
        bool Exists([MarshalAs(UnmanagedType.Struct), In, Out] ref object Index);
    }
}
