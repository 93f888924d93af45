/*
 * Declares managed views of COM dual interfaces, plus one enum, so .NET code can call add-on
 * factory, licensing, web-status, collection, cleanup and browser-helper objects that live outside
 * the runtime. Each interface is marked ComImport with a fixed Guid, so the runtime binds it to
 * the native interface by that identifier, and every method body comes from the COM object via
 * InternalCall. Early-bound calls go through vtable slots in declaration order, so reordering,
 * inserting or removing methods would misroute calls; the DispId values serve late-bound IDispatch
 * callers instead. Strings cross as BSTR and objects as interface pointers, with ref parameters
 * carrying values back out.
 */
namespace PelvaTix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;
    /// <summary>
    /// The explicit values 0 to 3 are what crosses the COM boundary, so renumbering members would
    /// change how results from native code are read; 0 is also the value a default-initialized
    /// variable holds.
    /// </summary>
    [Guid("3DF212F2-966C-465B-9380-DE1E685E7DD2")]
    public enum EditSetComparisonResult
    {
        acrCompatible = 0,
        acrFrameworkOutOfDate = 1,
        acrEditSetOutOfDate = 2,
        acrUnsupportedEditSetVersion = 3,
    }

    [Guid("7FDAD6B6-D975-47B9-BFFC-B9D37A966538")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CAddonFactory
    {
        /// <summary>
        /// Document is passed in and out by reference, so the variable the caller supplies can come
        /// back replaced by whatever object the callee assigns.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IAddon CreateAddonFromFile([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document);

        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IAddon CreateAddonFromXML([In, MarshalAs(UnmanagedType.BStr)] string XML, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document);

        /// <summary>
        /// Unlike the two methods above, the document here is input only and nothing is written
        /// back to the caller.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IAddon CreateAddonFromDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
    }

    [ComImport]
    [Guid("F5B73151-160D-4F05-B6D7-9F2D30E8573D")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CAddonLicensing
    {
        /// <summary>
        /// GUID and PrivateKey are input only, while the last four arguments are sent in and may be
        /// overwritten on return; ExpirationDate marshals as a COM DATE and CheckTrialDayLeft as a
        /// VARIANT_BOOL.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReturnPluginAccessData([In, MarshalAs(UnmanagedType.BStr)] string GUID, [In, MarshalAs(UnmanagedType.BStr)] string PrivateKey, [In, Out] ref DateTime ExpirationDate, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string PluginType, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string PluginCode, [In, Out] ref bool CheckTrialDayLeft);
    }

    [Guid("9CA1D613-710F-445A-9B8F-A23919969F29")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CAddonWebStatus
    {
        /// <summary>
        /// DispIds only need to be unique within one interface, so reusing 1610809350 here and in
        /// other interfaces is valid, and gaps such as 1354 and 1355 below do not affect vtable
        /// order.
        /// </summary>
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool FetchAddonWebStatus([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);

        /// <summary>
        /// WebStatusCollection is in/out, so results can be returned through the caller's
        /// collection reference as well as the bool return value.
        /// </summary>
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool GetMultipleAddonWebStatus([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddons Addons, [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection WebStatusCollection);

        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CanLinkThisAddon([In, MarshalAs(UnmanagedType.BStr)] string AddonGUID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DevCode);
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("6C1BB0EA-EFBB-4355-BBFA-6C3FEED14BCC")]
    public interface _CAddons : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enum identifier; the custom marshaler wraps the returned
        /// IEnumVARIANT as a managed IEnumerator, which is what lets foreach walk the collection.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IAddons GetIAddons();
    }

    [Guid("B63BA547-450F-4802-B72C-FB1ED11A3929")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CBasicAddonInfos : IEnumerable
    {
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IBasicAddonInfos_Add([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IBasicAddonInfo AddonInfo);

        /// <summary>
        /// Object marshaled as Struct travels as a VARIANT, so the callee decides which kinds of
        /// index value it accepts.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IBasicAddonInfos_Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// FHidden hides the enumerator from type library browsers without changing how it is
        /// called.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IBasicAddonInfos_Clear();
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("D778E654-6471-49CF-9C08-2246EF0EED98")]
    public interface _CManageOldAddons
    {
        /// <summary>
        /// The add-on list arrives as a single BSTR rather than an array, and Addons is passed by
        /// reference, so the callee can hand back a different collection object.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool DisableAddons([In, MarshalAs(UnmanagedType.BStr)] string pListAddonIdToDisable, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CAddons Addons, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
    }

    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("66C751A3-7563-4F2B-8C7A-47F621517021")]
    public interface _CPubBrowserHelper
    {
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DisplayBrowser();

        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DisplayVideo();

        /// <summary>
        /// The returned BSTR is converted to a managed string and freed by the marshaler, so
        /// callers own only the managed copy.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string ProjectName);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPictureSuffix();
    }
}
