/*
 * Exposes a COM class whose methods have no managed body: each is extern with InternalCall and
 * MethodCodeType.Runtime, so the runtime forwards every call to the COM object behind the
 * instance. The class implements _CSearchUtils. Each method carries the same DispId as the method
 * of the same name on that interface, so late-bound calls and interface calls reach the same
 * member. Strings cross as BSTRs, EvmeVio.ISection and the other objects cross as interface
 * pointers, and object arguments cross as Variants.
 */
namespace DynaSearchLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBA;

    /// <summary>
    /// Because of ComImport and the Guid, creating an instance with new asks COM for the class
    /// registered under that CLSID. With ClassInterfaceType.None, callers reach it only through the
    /// interfaces it implements.
    /// </summary>
    [Guid("1849A735-7E7C-4EEE-A8C2-EDF3E2463C13"), ClassInterface(ClassInterfaceType.None), TypeLibType((short) 2), ComImport]
    public class CSearchUtilsClass : _CSearchUtils, CSearchUtils
    {
        /// <summary>
        /// Only DataObjectKey and Section are required. When omitted, Bookmark and ScreenLoaded
        /// default to true, MultiSelect to msmNone and FillFilterBookmarks to false, and LayoutName
        /// and DynamicFilter take C# defaults of an empty string. SelectedBookmarks and
        /// FilterBookmarks are VBA Collections passed by reference, so after the call the caller's
        /// variables may refer to whatever the COM side stored in them.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ShowQuickList([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, DefaultParameterValue(true), In] bool Bookmark, [Optional, DefaultParameterValue(true), In] bool ScreenLoaded, [In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), Optional] string DefaultScreen, [In, Optional, MarshalAs(UnmanagedType.Interface)] IDrillDown DrillDownObject, [Optional, DefaultParameterValue(MultiSelectMode.msmNone), In] MultiSelectMode MultiSelect, [Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref Collection SelectedBookmarks, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Parameters, [MarshalAs(UnmanagedType.BStr), In, Optional] string CreatorFormID, [Optional, DefaultParameterValue(false), In] bool FillFilterBookmarks, [MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref Collection FilterBookmarks, [In, Optional] int SelectedID, [MarshalAs(UnmanagedType.BStr), In] string LayoutName = "", [In, MarshalAs(UnmanagedType.BStr)] string DynamicFilter = "");
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ShowSimpleQuickList([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.BStr)] string Title);
        /// <summary>
        /// Query and QueryName are in/out BSTRs, so any strings the COM side writes replace the
        /// caller's values on return. QueryName starts as an empty string when omitted.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ShowSearch([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.BStr), Out] ref string Query, [Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), In, Out] ref string QueryName);
        /// <summary>
        /// Query, Run and Save are passed by reference, and Run and Save start false when omitted,
        /// so the caller reads their values back after the call. The last four bool switches have
        /// C# defaults, so callers can name only the ones they change.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ShowQueryBuilder([MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CQuery Query, [Optional, DefaultParameterValue(false), In] bool UseSimpleQueryEditor, [DefaultParameterValue(true), In, Optional] bool AllowRun, [DefaultParameterValue(false), In, Out, Optional] ref bool Run, [Optional, DefaultParameterValue(false), In, Out] ref bool Save, [MarshalAs(UnmanagedType.Interface), Optional, In] RalleRix.CDataObjects DataObjects, [In] bool ShowDetailSections = true, [In] bool ForceValidateSyntax = false, [In] bool ShowPromptFunctions = true, [In] bool ShowOrderByKeywords = true);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool HasDefaultQuery([In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ClearDefaultQuery([In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
        /// <summary>
        /// Criterias is required and passed in/out. QueryName may be omitted and then starts as an
        /// empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern bool GetDefaultCriterias([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.ISection Section, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Criterias, [In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), Optional, Out] ref string QueryName);
        /// <summary>
        /// AlertMode defaults to false, and the result comes back as a RalleRix.CQueries interface
        /// pointer.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CQueries LoadUserQueries([In] bool AlertMode = false);
    }
}
