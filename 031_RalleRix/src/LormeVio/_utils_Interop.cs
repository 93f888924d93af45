/*
 * Declares eight COM-imported classes whose methods have no managed bodies. Each method is an
 * extern marked InternalCall, so the runtime forwards the call to the COM object created from the
 * class's Guid. The call goes through the member of the implemented interface that it matches. The
 * classes cover process watching, property-change notification, a Variant value holder, scroll-bar
 * and splitter helpers, permission checks, sorting over VBA collections and a string builder. They
 * share no managed state: everything lives inside the COM objects. Each signature must agree with
 * both the implemented interfaces and the component's type library, and the compiler checks only
 * the interfaces.
 */
namespace LormeVio
{
    /// <summary>
    /// ComImport with Guid makes new CProcessHelperClass() create the COM object registered under
    /// that CLSID. ClassInterface value 0 is ClassInterfaceType.None, so callers work through the
    /// listed interfaces, and TypeLibType 2 is the FCanCreate flag. ComSourceInterfaces takes a
    /// null-terminated list of source interface names, and the four extern events below belong to
    /// that interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("C908134F-AB88-4884-8897-99F8BC5AF659")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Runtime.InteropServices.ComSourceInterfaces(
        "LormeVio.__CProcessHelper\0")]
    public class CProcessHelperClass : _CProcessHelper, CProcessHelper, __CProcessHelper_Event
    {
        /// <summary>
        /// Returns nothing, so the outcome of the wait reaches the caller through the events
        /// declared below or an exception, not a return value. RetryDelay's 5000 default is copied
        /// into each call site at compile time, so changing it means rebuilding the callers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WaitForProcessCreation([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] int RetryDelay = 5000);
        /// <summary>
        /// This member returns nothing and has a cancel flag defaulting to false.
        /// WaitForProcessCompletion_sync below takes the same int ProcessID but returns a bool and
        /// takes a Timeout instead.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WaitForProcessCompletion([System.Runtime.InteropServices.In()] int ProcessID, [System.Runtime.InteropServices.In()] bool TerminateOnCancel = false);
        /// <summary>
        /// StartFilter is optional here but required in IsProcessFound, which takes the same BSTR
        /// filter and answers with a bool instead of returning nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ListProcess([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StartFilter = "");
        /// <summary>
        /// With no MarshalAs on the return, the bool uses the default COM marshalling for method
        /// results, a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsProcessFound([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StartFilter);
        /// <summary>
        /// Takes the executable path and the command line as two separate BSTR strings and returns
        /// an int. The ProcessID parameters elsewhere on this class have that same int type.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int StartProcess([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strExePath, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCommandLine);
        /// <summary>
        /// Takes the same int ProcessID as the two wait methods and returns a bool. It can be
        /// called repeatedly as a check without subscribing to any event.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809357)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsProcessAlive([System.Runtime.InteropServices.In()] int ProcessID);
        /// <summary>
        /// Timeout's -1 default is fixed at each call site at compile time. The bool result is the
        /// one outcome this method reports directly to its caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809358)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool WaitForProcessCompletion_sync([System.Runtime.InteropServices.In()] int ProcessID, [System.Runtime.InteropServices.In()] int Timeout = -1);
        /// <summary>
        /// These extern events implement the members of __CProcessHelper_Event. Like the methods,
        /// they have no managed body; the runtime ties handlers to the COM object's source
        /// interface.
        /// </summary>
        public virtual extern event __CProcessHelper_ProcessCreatedEventHandler ProcessCreated;
        public virtual extern event __CProcessHelper_ProcessTerminatedEventHandler ProcessTerminated;
        public virtual extern event __CProcessHelper_OperationCancelledEventHandler OperationCancelled;
        public virtual extern event __CProcessHelper_ProcessFoundEventHandler ProcessFound;
    }

    /// <summary>
    /// Follows the same ComImport pattern, and also implements olelib.IPropertyNotifySink, the
    /// standard OLE interface an object calls to report property changes. An instance can therefore
    /// be passed wherever that sink interface is expected, while PropertyChanged and RequestEdit
    /// come through __CPropNotifier.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("58D9C580-03D0-4512-ADAD-C4D5FB3C7548")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Runtime.InteropServices.ComSourceInterfaces(
        "LormeVio.__CPropNotifier\0")]
    public class CPropNotifierClass : _CPropNotifier, CPropNotifier, __CPropNotifier_Event, olelib.IPropertyNotifySink
    {
        /// <summary>
        /// The target object goes by reference as IDispatch, so the COM side may replace the
        /// variable passed, and the bool result comes back alongside it. Unadvise below takes no
        /// argument, so it works on whatever state SetAdvise left inside the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SetAdvise([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object Object);
        [System.Runtime.InteropServices.DispId(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Unadvise();
        /// <summary>
        /// OnChanged and OnRequestEdit carry no DispId because they implement IPropertyNotifySink
        /// and are reached through its vtable. Under that interface's contract, dispID names the
        /// property on the watched object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void OnChanged([System.Runtime.InteropServices.In()] int dispID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void OnRequestEdit([System.Runtime.InteropServices.In()] int dispID);
        /// <summary>
        /// These two events come from the class's own source interface and are separate from the
        /// IPropertyNotifySink methods above.
        /// </summary>
        public virtual extern event __CPropNotifier_PropertyChangedEventHandler PropertyChanged;
        public virtual extern event __CPropNotifier_RequestEditEventHandler RequestEdit;
    }

    /// <summary>
    /// DefaultMember("Value") together with DispId 0 on the accessors makes Value the default
    /// property (DISPID_VALUE). Late-bound callers that use the object itself as a value therefore
    /// reach these accessors. The class declares no events.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("761BC9A6-BA97-4CED-927D-D84CF67011D2")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Reflection.DefaultMember("Value")]
    public class CPropertyClass : _CProperty, CProperty
    {
        /// <summary>
        /// MarshalAs Struct marshals object as a VARIANT, so any Automation type can come back.
        /// get_Value, let_Value and set_Value share DispId 0 as one property.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object get_Value();
        /// <summary>
        /// let_Value is the Automation property-put form, which assigns a value. The argument goes
        /// by reference, so the COM side may write back to the variable passed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void let_Value([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object p0);
        /// <summary>
        /// set_Value is the property-putref form, which assigns an object reference. A caller
        /// storing an object uses this accessor rather than let_Value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Value([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object p0);
    }

    /// <summary>
    /// Create takes a window handle and Remove takes no argument. The class also implements
    /// PelbeVan._ISubclass, so the same COM object can receive window messages through WindowProc.
    /// Scroll and Change are raised through __CScrollBars.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("FAEE7252-F13A-48DF-AB3E-9580B0AA09F9")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Runtime.InteropServices.ComSourceInterfaces(
        "LormeVio.__CScrollBars\0")]
    public class CScrollBarsClass : _CScrollBars, CScrollBars, __CScrollBars_Event, PelbeVan._ISubclass
    {
        /// <summary>
        /// Each scroll-bar setting is an indexed property keyed by ScrollBarConstantsEnum. C#
        /// cannot declare indexed properties, so they appear as SpecialName get_/set_ method pairs
        /// sharing one DispId. For example, get_SmallChange(bar) and set_SmallChange(bar, 5) both
        /// use DispId 1745027077 and address the same property.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027077)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_SmallChange([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        /// <summary>
        /// p1 is the new value, and the enum argument picks which bar it applies to.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027077)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_SmallChange([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] int p1);
        /// <summary>
        /// Enabled is also kept per bar, and its bool uses default COM marshalling.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027076)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool get_Enabled([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        [System.Runtime.InteropServices.DispId(1745027076)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Enabled([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] bool p1);
        /// <summary>
        /// Nothing in these declarations ties Value to the Min..Max range, so any such rule lives
        /// in the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027075)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_Min([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        [System.Runtime.InteropServices.DispId(1745027075)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Min([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] int p1);
        [System.Runtime.InteropServices.DispId(1745027074)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_Max([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        [System.Runtime.InteropServices.DispId(1745027074)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Max([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] int p1);
        [System.Runtime.InteropServices.DispId(1745027073)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_Value([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        [System.Runtime.InteropServices.DispId(1745027073)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Value([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] int p1);
        /// <summary>
        /// LargeChange, like SmallChange, is an int kept separately for each bar.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027072)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_LargeChange([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar);
        [System.Runtime.InteropServices.DispId(1745027072)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_LargeChange([System.Runtime.InteropServices.In()] LormeVio.ScrollBarConstantsEnum ScrollBar, [System.Runtime.InteropServices.In()] int p1);
        /// <summary>
        /// The handle is a 32-bit int, the same width as the hWnd that WindowProc receives.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Create([System.Runtime.InteropServices.In()] int Handle);
        /// <summary>
        /// Takes no argument, so it works on the state Create left inside the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove();
        /// <summary>
        /// WindowProc has no DispId because it implements PelbeVan._ISubclass, so it is reached
        /// through that interface's vtable order. Its signature must stay in step with that
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int WindowProc([System.Runtime.InteropServices.In()] int hWnd, [System.Runtime.InteropServices.In()] int uMsg, [System.Runtime.InteropServices.In()] int wParam, [System.Runtime.InteropServices.In()] int lParam);
        /// <summary>
        /// Both events come from __CScrollBars, the source interface named in ComSourceInterfaces
        /// above.
        /// </summary>
        public virtual extern event __CScrollBars_ScrollEventHandler Scroll;
        public virtual extern event __CScrollBars_ChangeEventHandler Change;
    }

    /// <summary>
    /// Unlike the other classes, this one has no TypeLibType attribute, and most of its members
    /// carry no DispId. Each member is bound by implementing the matching member of _CSecurity or
    /// CSecurity, so a signature change there must be mirrored here. It offers permission checks
    /// keyed by GUID strings for the current user, sections, members, dashboard layouts and
    /// designer objects.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("92EB5A00-B288-4C06-B274-C039917107D9")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    public class CSecurityClass : _CSecurity, CSecurity
    {
        /// <summary>
        /// Read-only: only the getter is declared, as an extern InternalCall.
        /// </summary>
        public virtual extern bool AllowFieldLevelSecurity { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// FileName uses default string marshalling, since no CSecurity member carries MarshalAs;
        /// for COM methods that default is a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ImportPermissionsFromFile(string FileName);
        /// <summary>
        /// Users and Roles are string arrays passed by reference, so the COM side can fill or
        /// replace them. Callers pass array variables and also receive a bool result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ExportPermissions(string FileName, ref string[] Users, ref string[] Roles);
        /// <summary>
        /// This method and GetPermissionCategory both look up text for a permission GUID string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetPermissionDescription(string PermissionGUID);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetPermissionCategory(string PermissionGUID);
        /// <summary>
        /// Returns a VBA.Collection. VBA collections are indexed from 1, so callers iterating by
        /// index start there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetSystemLevelPermissionsList(bool AvailableOnly);
        /// <summary>
        /// The section, member and designer-object lookups each return a collection of permission
        /// GUIDs. The designer object is identified by a string ID rather than an interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetSectionPermissionGuidList(EvmeVio.ISection Section);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetMemberPermissionGuidList(EvmeVio.IMember Member);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetDesignerObjectPermissionGuidListByString(string DesignerObjectID);
        /// <summary>
        /// Takes a parent window handle as a 32-bit int and a multi-select flag, and returns a
        /// RalleRix.CUsers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern RalleRix.CUsers ShowWindowsObjects(int hWnd, bool MultiSelect);
        /// <summary>
        /// Returns int rather than bool, and it is the one CSecurity member with an explicit
        /// DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IsAdministrator();
        public virtual extern RalleRix.CUser CurrentUser { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int UserCount { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// These constant-named GUID strings are read-only COM properties rather than C# constants,
        /// so their values come from the COM object at run time. As strings, they can be passed
        /// straight to CheckSystemAccess or SetSystemAccess.
        /// </summary>
        public virtual extern string DEFAULT_USER_GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_POWER_USER { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_LOGIN_GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_MESSENGER_BROADCAST_GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string PERMISSION_CREATE_DASHBOARD_FREE_QUERIESGUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Context is marked Optional with no default, so a C# caller that omits it passes
        /// Type.Missing, which the COM side receives as a missing argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool CheckAccess(EvmeVio.IPermissions Permissions, string PermissionGUID, [System.Runtime.InteropServices.Optional] object Context);
        /// <summary>
        /// UserGUID is optional, and its default is baked into each caller at compile time.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool CheckSystemAccess(string PermissionGUID, string UserGUID = "");
        /// <summary>
        /// Unlike CheckSystemAccess, UserGUID has no default here, so every call names the user
        /// explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetSystemAccess(string PermissionGUID, bool Value, string UserGUID);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool CheckDashboardLayoutAccessByID(string LayoutID, string PermissionGUID, string UserGUID = "");
        /// <summary>
        /// ReplaceExisting defaults to true, so a call naming only the two layout IDs passes true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetDashboardLayoutPermissionsFromDashboardLayout(string SourceLayoutID, string TargetLayoutID, bool ReplaceExisting = true);
        /// <summary>
        /// A call naming only LayoutID passes the UserGUID default and AllUsers true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoveDashboardLayoutPermissionsByID(string LayoutID, string UserGUID = "", bool AllUsers = true);
        /// <summary>
        /// PermissionItems is a plain object marshalled as a VARIANT by default, so it can carry
        /// the collection GetPermissionItems returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ShowDashboardLayoutPermissions(string Title, string LayoutID, string UserGUID, object PermissionItems);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection GetPermissionItems(string ViewPermissionGUID, string EditPermissionGUID);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetDisplayNameFromUserName(string UserName);
        /// <summary>
        /// The two CheckSectionAccess overloads differ in their second argument. One takes an int
        /// Permission with a FieldName, the other a string PermissionGUID with an optional
        /// UserGUID. An int argument picks this overload and a string picks the next; each must
        /// match a distinct member of the implemented interfaces.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern bool CheckSectionAccess(global::EvmeVio.ISection Section, int Permission, string FieldName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern bool CheckSectionAccess(global::EvmeVio.ISection Section, string PermissionGUID, string UserGUID = "");
    }

    /// <summary>
    /// Offers lookup and sorting over VBA.Collection items handled as System.IComparable, and
    /// declares no events.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("DAAAA392-CC85-4ECE-B230-0EE1D4E9F53C")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    public class CSortHelperClass : _CSortHelper, CSortHelper
    {
        /// <summary>
        /// GetItem and GetIndex take the same search string and collection. GetItem returns an
        /// element as an IComparable interface pointer (MarshalAs Interface, not a Variant), while
        /// GetIndex returns an int position.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.IComparable GetItem([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StringSearch, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection ColComparable);
        [System.Runtime.InteropServices.DispId(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetIndex([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StringSearch, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection ColComparable);
        /// <summary>
        /// The collection goes by reference, so the COM side may hand back a different collection
        /// object; callers should read the variable after the call. LowerBound defaults to 1, the
        /// first index of a VBA collection. UpperBound defaults to -1 and is also by reference, so
        /// its value may differ on return.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SortComparableCollection([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection ColComparable, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(1)] int LowerBound, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(-1)] ref int UpperBound);
    }

    /// <summary>
    /// Bind takes the objects on either side of the split. MouseDown, MouseMove and MouseUp take
    /// button, shift and coordinates from the caller, and Resize takes no arguments. Split and
    /// ResizePanels are raised through __CSplitter.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("55655C05-DB0B-4E35-80DD-48232A700D67")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Runtime.InteropServices.ComSourceInterfaces(
        "LormeVio.__CSplitter\0")]
    public class CSplitterClass : _CSplitter, CSplitter, __CSplitter_Event
    {
        /// <summary>
        /// Container has get, let and set forms sharing one DispId. The value travels as IDispatch,
        /// so it has to be an Automation object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027075)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object get_Container();
        [System.Runtime.InteropServices.DispId(1745027075)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void let_Container([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object p0);
        /// <summary>
        /// set_Container is the object-reference assignment and let_Container the value form; both
        /// take the argument by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027075)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Container([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object p0);
        /// <summary>
        /// MaximumSize is indexed by SplitterPanel, so each panel has its own limit. Like the
        /// scroll-bar properties, it is a get_/set_ pair sharing one DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027072)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int get_MaximumSize([System.Runtime.InteropServices.In()] SplitterPanel Panel);
        [System.Runtime.InteropServices.DispId(1745027072)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_MaximumSize([System.Runtime.InteropServices.In()] SplitterPanel Panel, [System.Runtime.InteropServices.In()] int p1);
        /// <summary>
        /// Both arguments go by reference as IDispatch. They must hold Automation objects, and the
        /// callee may replace them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Bind([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object LeftTop, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object RightBottom);
        /// <summary>
        /// Button and Shift are 16-bit shorts and x and Y are single-precision floats, all passed
        /// by reference. A caller passing its own event variables may see them changed after the
        /// call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MouseDown([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float Y);
        [System.Runtime.InteropServices.DispId(1610809356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MouseMove([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float Y);
        [System.Runtime.InteropServices.DispId(1610809357)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MouseUp([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref float Y);
        [System.Runtime.InteropServices.DispId(1610809361)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Resize();
        /// <summary>
        /// Both events are raised through __CSplitter, the source interface named above.
        /// </summary>
        public virtual extern event __CSplitter_SplitEventHandler Split;
        public virtual extern event __CSplitter_ResizePanelsEventHandler ResizePanels;
    }

    /// <summary>
    /// DefaultMember("ToString") and DispId 0 on ToString make the built text the object's default
    /// value (DISPID_VALUE) for late-bound callers. Append, Insert and Remove return the builder
    /// interface, so their calls can be chained.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("B7311A30-E7F9-4CD0-91AF-2175F3CBD18A")]
    [System.Runtime.InteropServices.ClassInterface((short)0)]
    [System.Runtime.InteropServices.TypeLibType((short)2)]
    [System.Reflection.DefaultMember("ToString")]
    public class CStringBuilderClass : _CStringBuilder, CStringBuilder
    {
        /// <summary>
        /// Chars is an indexed string property, and Position is optional with a default of 0, so
        /// set_Chars called without Position passes 0. The new text goes by reference as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027073)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_Chars([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] int Position, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string p1);
        /// <summary>
        /// Shares its DispId with set_Chars, which makes the two accessors one property, and
        /// returns a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027073)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string get_Chars([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] int Position);
        /// <summary>
        /// NewText goes by reference, so the COM side may write back to the variable passed. The
        /// returned CStringBuilder allows chaining such as sb.Append(ref a).Append(ref b).
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern LormeVio.CStringBuilder Append([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string NewText);
        /// <summary>
        /// Returns an int rather than the builder, so it cannot continue a chain of builder calls.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int EnsureCapacity([System.Runtime.InteropServices.In()] int NewVal);
        /// <summary>
        /// StartIndex comes before the text. Whether indexes start at 0 or 1 is decided by the COM
        /// object, since these declarations do not fix it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern LormeVio.CStringBuilder Insert([System.Runtime.InteropServices.In()] int StartIndex, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string NewText);
        /// <summary>
        /// Length defaults to 1, so Remove(5) is the same call as Remove(5, 1).
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern LormeVio.CStringBuilder Remove([System.Runtime.InteropServices.In()] int StartIndex, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(1)] int Length);
        /// <summary>
        /// Declared without override, this ToString is a new virtual member that hides
        /// Object.ToString. Calls through a CStringBuilderClass-typed reference reach the COM
        /// method. A call through an object-typed reference, such as string interpolation or
        /// Console.WriteLine(object), uses Object.ToString instead.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string ToString();
    }
}
