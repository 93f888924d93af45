/*
 * Declares managed views of COM interfaces for a query collection, a single query, a form
 * registry, a resources helper, a single role and a role collection, so .NET code can call a COM
 * server through runtime-callable wrappers. Each interface is bound to its native counterpart by
 * its Guid, and the runtime sends every member call to the COM object instead of running managed
 * code. Three collection interfaces extend IEnumerable, so foreach can walk their contents. No
 * state is kept here; all data lives in the COM objects behind the wrappers.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Windows.Forms;

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("0F5C550E-85DF-4DFC-BF21-1E0D85B45412")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CQueries : IEnumerable {
        /// <summary>
        /// The runtime maps members of a ComImport interface to the native interface's slots in
        /// declaration order, so inserting, removing or reordering members sends calls to the wrong
        /// native method. Item is passed by reference in both directions, so after the call the
        /// caller's variable may hold whatever object the COM side wrote back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void Add([MarshalAs(UnmanagedType.Interface), In, Out()] ref CQuery Item);

        /// <summary>
        /// Index is marshaled as a VARIANT, so a value of any type can be passed, and the managed
        /// side does not check which values the COM object accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Remove([MarshalAs(UnmanagedType.Struct), In()] object Index);

        /// <summary>
        /// DispId -4 is the standard COM identifier for a new enumerator. The custom marshaler
        /// wraps the returned IEnumVARIANT as a .NET IEnumerator, and new hides the inherited
        /// IEnumerable.GetEnumerator so foreach goes through COM.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)64))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler"+
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11"+
            "d50a3a")]
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void Clear();

        /// <summary>
        /// Optional with DefaultParameterValue lets C# callers leave arguments out. An omitted
        /// string becomes an empty BSTR and an omitted flag becomes false, so Load() sends three
        /// empty strings and four false flags. SystemQueriesOnly gets the same false from an
        /// ordinary C# default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        bool Load([MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] string DataObjectId, [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] string ID, [Optional(), DefaultParameterValue(false), In()] bool LoadAllPersonals, [Optional(), DefaultParameterValue(false), In()] bool LoadAllBO, [Optional(), DefaultParameterValue(false), In()] bool AlertOnly, [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] string ExtensionModuleID, [MarshalAs(UnmanagedType.Interface), Optional(), In()] LormeVio.IProgress Progress, [In()] bool SystemQueriesOnly = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void Delete([MarshalAs(UnmanagedType.BStr), In()] string ID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void Sort();
    }

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("378B7820-CEA6-476A-AF18-842959AA376A")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CQuery {
        /// <summary>
        /// Both accessors carry the text as a BSTR, so each get or set converts between a .NET
        /// string and a COM string.
        /// </summary>
        string Query { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// ResetQueryInfo defaults to false, so Clone() and Clone(false) are the same call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CQuery Clone([In()] bool ResetQueryInfo = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CQuery GetClone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        void Assign([MarshalAs(UnmanagedType.Interface), In()] CQuery Query);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        void AssignTo([MarshalAs(UnmanagedType.Interface), In()] CQuery Query);

        /// <summary>
        /// SavePermissions defaults to true, so Save() passes true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        void Save([In()] bool SavePermissions = true);
    }

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("4917785E-8CCB-4B50-B107-A7CBACE75EB6")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CRegisteredForms : IEnumerable {
        /// <summary>
        /// The enumerator is declared first here, so its slot comes before Register and Unregister,
        /// and moving it would shift every later call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)64))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler"+
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11"+
            "d50a3a")]
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Form is passed by reference in both directions, so the COM side can replace the caller's
        /// variable after Register or Unregister returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void Register([MarshalAs(UnmanagedType.Interface), In(), Out()] ref IForm Form);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Unregister([MarshalAs(UnmanagedType.Interface), In(), Out()] ref IForm Form);

        /// <summary>
        /// Cancel is an in/out 16-bit integer: the caller supplies a starting value and reads the
        /// COM object's answer from the same variable after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void QueryUnload([In(), Out()] ref short Cancel);

        /// <summary>
        /// Terminate defaults to false, so Unload() passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Unload([In()] bool Terminate = false);
    }

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("61CA9576-1057-40B2-B584-786AC5BC78FB")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CResourcesHelper {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool UpdateSystemResource();

        /// <summary>
        /// Because the interface parameter is optional and marked IDispatchConstant, the C#
        /// compiler passes a DispatchWrapper around null when Progess is omitted. AddonId defaults
        /// to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void InstallDatabaseResources([MarshalAs(UnmanagedType.Interface), Optional(), In()] [IDispatchConstant()] LormeVio.IProgress Progess, [MarshalAs(UnmanagedType.BStr), In()] string AddonId = "");

        /// <summary>
        /// Lcid travels as a BSTR string rather than a number, and CulturesHelper may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        bool InstallSystemResource([MarshalAs(UnmanagedType.BStr), In()] string Lcid, [MarshalAs(UnmanagedType.Interface), Optional(), In()] CCulturesHelper CulturesHelper);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCulturesHelper LoadUserCulturesHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCulturesHelper LoadStockCulturesHelper();

        /// <summary>
        /// Only a getter is declared, so managed code can read this helper but cannot replace it.
        /// </summary>
        CCulturesHelper InstalledCulturesHelper { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("12800708-BE20-4D29-9BBE-87ED45C6EA9B")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CRole {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRole GetClone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void LoadUsers();
    }

    /// <summary>
    /// Interface generated from the type library.
    /// </summary>
    [Guid("BAE1C09A-CB82-471E-93BA-E1ED80473ACC")]
    [TypeLibType(((short)4304))]
    [ComImport()]
    public interface _CRoles : IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Add([MarshalAs(UnmanagedType.Interface), In()] CRole Role);

        /// <summary>
        /// Unlike Add, this call also passes an explicit int position together with the role.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void AddIndex([MarshalAs(UnmanagedType.Interface), In()] CRole Role, [In()] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Remove([MarshalAs(UnmanagedType.Struct), In()] object Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)64))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler"+
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11"+
            "d50a3a")]
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Progress is optional and passed by reference in both directions. Because the interface
        /// is ComImport, C# callers may omit it or pass it without the ref keyword.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        bool Load([MarshalAs(UnmanagedType.Interface), In(), Out(), Optional()] ref LormeVio.IProgress Progress);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void Sort();
    }
}
