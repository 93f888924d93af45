/*
 * Declares the COM interface that CSearchUtilsClass implements, covering the quick-list, search,
 * query-builder and default-query calls along with their marshalling. Each method has its own
 * DispId, from 0x60030000 to 0x60030007, and CSearchUtilsClass repeats the same ids so both
 * resolve to the same dispatch member. For a ComImport interface, declaration order fixes each
 * method's vtable slot. Reordering members or changing parameter types therefore breaks calls into
 * the COM object.
 */
namespace DynaSearchLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBA;

    /// <summary>
    /// ComImport with this Guid identifies the interface by that IID, so casting a COM object to it
    /// queries the object for this id.
    /// </summary>
    [TypeLibType((short) 0x10d0), Guid("DFC96F60-AAB5-4741-83C9-2BAC92BB7411"), ComImport]
    public interface _CSearchUtils
    {
        /// <summary>
        /// Section is required. The later parameters are Optional and take the
        /// DefaultParameterValue shown when omitted, or the C# default for LayoutName and
        /// DynamicFilter. SelectedBookmarks and FilterBookmarks are in/out, so the caller's
        /// Collection variables may be replaced.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ShowQuickList([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, DefaultParameterValue(true), In] bool Bookmark, [Optional, DefaultParameterValue(true), In] bool ScreenLoaded, [Optional, In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string DefaultScreen, [Optional, MarshalAs(UnmanagedType.Interface), In] IDrillDown DrillDownObject, [In, DefaultParameterValue(MultiSelectMode.msmNone), Optional] MultiSelectMode MultiSelect, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref Collection SelectedBookmarks, [MarshalAs(UnmanagedType.BStr), Optional, In] string Criterias, [Optional, MarshalAs(UnmanagedType.Struct), In] object Parameters, [MarshalAs(UnmanagedType.BStr), In, Optional] string CreatorFormID, [In, DefaultParameterValue(false), Optional] bool FillFilterBookmarks, [Optional, In, MarshalAs(UnmanagedType.Interface), Out] ref Collection FilterBookmarks, [Optional, In] int SelectedID, [MarshalAs(UnmanagedType.BStr), In] string LayoutName = "", [In, MarshalAs(UnmanagedType.BStr)] string DynamicFilter = "");
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ShowSimpleQuickList([MarshalAs(UnmanagedType.BStr), In] string DataObjectKey, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.BStr)] string Title);
        /// <summary>
        /// ObjectID and DataObjectID go in as BSTRs, while Query and QueryName come back through
        /// their references.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ShowSearch([MarshalAs(UnmanagedType.BStr), In] string ObjectID, [MarshalAs(UnmanagedType.BStr), In] string DataObjectID, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Query, [Optional, In, Out, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string QueryName);
        /// <summary>
        /// Run and Save default to false and are read back after the call; AllowRun defaults to
        /// true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        bool ShowQueryBuilder([MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [Out, In, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CQuery Query, [DefaultParameterValue(false), In, Optional] bool UseSimpleQueryEditor, [DefaultParameterValue(true), Optional, In] bool AllowRun, [In, Out, Optional, DefaultParameterValue(false)] ref bool Run, [DefaultParameterValue(false), Optional, In, Out] ref bool Save, [MarshalAs(UnmanagedType.Interface), Optional, In] RalleRix.CDataObjects DataObjects, [In] bool ShowDetailSections = true, [In] bool ForceValidateSyntax = false, [In] bool ShowPromptFunctions = true, [In] bool ShowOrderByKeywords = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        bool HasDefaultQuery([MarshalAs(UnmanagedType.BStr), In] string ObjectID);
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ClearDefaultQuery([MarshalAs(UnmanagedType.BStr), In] string ObjectID);
        /// <summary>
        /// Criterias is required and passed in/out. QueryName may be omitted and then starts empty.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetDefaultCriterias([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Criterias, [Optional, In, Out, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string QueryName);
        /// <summary>
        /// The result crosses as an interface pointer typed as RalleRix.CQueries.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CQueries LoadUserQueries([In] bool AlertMode = false);
    }
}
