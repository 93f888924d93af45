/*
 * Declares COM interfaces that .NET code uses to call into existing COM objects: collections of
 * categories, cultures and permissions, plus a clipboard helper and a company object. The
 * interfaces have no managed bodies; each call goes through the runtime's COM interop to the
 * object that implements it. Strings cross as BSTRs, untyped indexes cross as VARIANTs, and the
 * enumerable collections expose the standard COM enumerator. With the default dual interface type,
 * declaration order sets the vtable slot order, so members must not be reordered, inserted or
 * removed.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.CodeDom.Compiler;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    /// <summary>
    /// The Guid must match the interface ID the COM server registers, or the cast from a COM object
    /// to this interface fails at run time.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("C8D900AA-CB9C-4E88-AE30-7BCB3323013E")]
    public interface _CCategories : IEnumerable
    {
        int Count { get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CCategory Category);
        /// <summary>
        /// Condition may be omitted by managed callers; the returned CCategory is an interface
        /// pointer wrapped by the runtime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030006)]
        CCategory AddCategory([In, MarshalAs(UnmanagedType.BStr)] string Caption, [In, MarshalAs(UnmanagedType.BStr), Optional] string Condition);
        /// <summary>
        /// Index is marshaled as a VARIANT, so the boxed type the caller passes decides what the
        /// server receives.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 is the standard new-enumerator member; the custom marshaler wraps the COM
        /// IEnumVARIANT it returns as a managed IEnumerator, which makes foreach over the
        /// collection work.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        IEnumerator GetEnumerator();
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// Returns a separate collection object, so Compare can later test it against this one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)] [return: MarshalAs(UnmanagedType.Interface)]
        CCategories GetClone();
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        bool Compare([In, MarshalAs(UnmanagedType.Interface)] CCategories Categories);
        /// <summary>
        /// MultiLang defaults to true and UseLangTagEditor to false when omitted; AllCategories is
        /// passed as a VBA Collection interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000B)]
        bool ShowEditor([In, Optional, DefaultParameterValue(true)] bool MultiLang, [In, Optional, DefaultParameterValue(false)] bool UseLangTagEditor, [In, Optional, MarshalAs(UnmanagedType.Interface)] VBA.Collection AllCategories);
        /// <summary>
        /// GetXML and Load exchange the collection as an XML string; Load reports its outcome
        /// through the bool it returns.
        /// </summary>
        [DispId(0x6003000C)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall)]
        string GetXML();
        [DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall)]
        bool Load([In, MarshalAs(UnmanagedType.BStr)] string XML);
    }

    /// <summary>
    /// The members declared here are all this interface exposes to managed code; no properties are
    /// declared.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("37765B4D-E213-4FC9-95D8-801459F6BC0F")]
    public interface _CCategory
    {
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsAvailable();
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        CCategory GetClone();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool Compare([In, MarshalAs(UnmanagedType.Interface)] CCategory Category);
    }

    /// <summary>
    /// Clipboard access works through format names passed as strings rather than numeric clipboard
    /// format IDs.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("334EE4BF-D961-4A2A-95AD-0851FB805CD2")]
    public interface _CClipboard
    {
        /// <summary>
        /// Data is passed by reference with In and Out, so any change the server makes to the
        /// string is copied back into the caller's variable.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        void SetData([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Data, [In, MarshalAs(UnmanagedType.BStr)] string ClipboardFormat);
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(0x60030001)]
        string GetData([In, MarshalAs(UnmanagedType.BStr)] string ClipboardFormat);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        bool IsDataAvailable([In, MarshalAs(UnmanagedType.BStr)] string ClipboardFormat);
        /// <summary>
        /// Window handles cross as 32-bit ints; SetViewer returns an int that the caller gets back
        /// from the server.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        int SetViewer([In] int hwnd);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveViewer([In] int hwnd, [In] int NexthWnd);
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        void ClearClipboard();
    }

    /// <summary>
    /// Members carry explicit DispIds, so late-bound callers reach the same entries as early-bound
    /// ones.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("17162512-FCB8-446C-ADD1-7502B13D4D32")]
    public interface _CCompany
    {
        [DispId(0x60030010), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// Declared as an explicit getter method with SpecialName, because a property getter that
        /// takes a parameter cannot be written as a C# property; ShowMessage is passed as true when
        /// omitted.
        /// </summary>
        [DispId(0x68030000)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        string get_BackupPath([In] bool ShowMessage = true);
        /// <summary>
        /// Read-only name, returned as a BSTR.
        /// </summary>
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
        void Load();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030015)]
        void Save();
    }

    /// <summary>
    /// Cultures are exchanged as LormeVio.ICulture interface pointers; the collection can be filled
    /// from a file, from XML, or entry by entry through Add and AddCulture.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("C2B68CD0-82C0-4DF8-8859-C72AF6D3ECFA")]
    public interface _CCultures : IEnumerable
    {
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        /// <summary>
        /// Returns an ICulture from the server for the culture passed in.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        LormeVio.ICulture Replace([In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        void Sort();
        /// <summary>
        /// The LCID is passed as a string here, while AddCulture takes it as an int together with a
        /// separate hex string.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        bool ContainsLcid([In, MarshalAs(UnmanagedType.BStr)] string Lcid, [In, MarshalAs(UnmanagedType.BStr), Optional] string AddonId);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool ContainsCulture([In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        /// <summary>
        /// The last parameter, AddonId, is optional; all parameters are strings except Lcid.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000A)]
        void AddCulture([In, MarshalAs(UnmanagedType.BStr)] string EnglishName, [In, MarshalAs(UnmanagedType.BStr)] string DisplayName, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int Lcid, [In, MarshalAs(UnmanagedType.BStr)] string LCIDHex, [In, MarshalAs(UnmanagedType.BStr)] string ParentCulture, [In, MarshalAs(UnmanagedType.BStr)] string FallbackCulture, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AddonId);
        [DispId(0x6003000B), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Same standard new-enumerator mapping as in the categories collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000C)]
        void Clear();
        /// <summary>
        /// IsUserCulture is passed as false unless the caller sets it.
        /// </summary>
        [DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall)]
        bool LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] bool IsUserCulture = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000E)]
        bool LoadFromXML([In, MarshalAs(UnmanagedType.BStr)] string XML);
        /// <summary>
        /// Takes the same Lcid and optional AddonId pair as ContainsLcid.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)] [DispId(0x6003000F), MethodImpl(MethodImplOptions.InternalCall)]
        string GetCultureKey([In, MarshalAs(UnmanagedType.BStr)] string Lcid, [In, MarshalAs(UnmanagedType.BStr), Optional] string AddonId);
        /// <summary>
        /// Returns a VBA Collection interface rather than this typed collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030010), MethodImpl(MethodImplOptions.InternalCall)]
        VBA.Collection GetSupportedCultures();
        /// <summary>
        /// Read-only indexer; Index crosses as a VARIANT, like Remove's argument.
        /// </summary>
        LormeVio.ICulture this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Unlike the categories and cultures collections, Remove here takes an int index instead of a
    /// VARIANT.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("FE42FB95-B04B-4495-8579-09FC1D96F18F")]
    public interface _CCustomDefaultPerms : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CCustomDefaultPerm Value);
        /// <summary>
        /// Section and Member may be omitted; Access is required and passed as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030003)]
        CCustomDefaultPerm AddPermission([In, MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In] bool Access, [In, MarshalAs(UnmanagedType.BStr), Optional] string Section, [In, MarshalAs(UnmanagedType.BStr), Optional] string Member);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Holds CCustomPermission entries and follows the same Add, AddPermission, Remove and
    /// enumerate shape as the default-permissions collection.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("1E420257-E790-4753-903E-E5BBAF9A73FB")]
    public interface _CCustomPermissions : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CCustomPermission Value);
        /// <summary>
        /// MinimumEdition is passed as -1 when omitted; the optional string arguments may be left
        /// out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)] [return: MarshalAs(UnmanagedType.Interface)]
        CCustomPermission AddPermission([In, MarshalAs(UnmanagedType.BStr)] string Description, [In, Optional, MarshalAs(UnmanagedType.BStr)] string GUID, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Member, [In, Optional, MarshalAs(UnmanagedType.BStr)] string MemberPermissionGUID, [In] int MinimumEdition = -1);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Exposes only enumeration, so managed code can iterate the charts with foreach but has no
    /// declared members to add, remove or index them.
    /// </summary>
    [ComImport, TypeLibType((short)0x10D0), Guid("D9FE8880-8619-4B4A-ABBD-FABA4E87DA12")]
    public interface _CDashboardCharts : IEnumerable
    {
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")] [MethodImpl(MethodImplOptions.InternalCall)]
        IEnumerator GetEnumerator();
    }
}
