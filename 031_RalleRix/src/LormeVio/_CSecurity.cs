/*
 * Declares the COM security interface. It checks and sets access by permission string for system
 * features, sections, dashboard layouts and permission objects, and imports and exports
 * permissions through files. It also reports the current user and the user count, and exposes
 * named permission strings as read-only properties. Declaration order fixes each member's vtable
 * slot, including the slots of the two CheckSectionAccess overloads.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("7B0013C7-D481-4FB3-8A92-219B8ABAB58B"), TypeLibType((short) 0x10d0)]
	public interface _CSecurity
	{
		bool AllowFieldLevelSecurity { get; }
		bool ImportPermissionsFromFile(string FileName);
		/// <summary>
		/// Users and Roles are arrays passed by reference, so the callee may replace the caller's
		/// arrays.
		/// </summary>
		bool ExportPermissions(string FileName, ref string[] Users, ref string[] Roles);
		string GetPermissionDescription(string PermissionGUID);
		string GetPermissionCategory(string PermissionGUID);
		VBA.Collection GetSystemLevelPermissionsList(bool AvailableOnly);
		VBA.Collection GetSectionPermissionGuidList(EvmeVio.ISection Section);
		VBA.Collection GetMemberPermissionGuidList(EvmeVio.IMember Member);
		VBA.Collection GetDesignerObjectPermissionGuidListByString(string DesignerObjectID);
		RalleRix.CUsers ShowWindowsObjects(int hWnd, bool MultiSelect);
		/// <summary>
		/// The result is an int, not a bool, so C# callers must compare it to a value rather than
		/// use it directly as a condition.
		/// </summary>
		[DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int IsAdministrator();
		/// <summary>
		/// The user logged in to the open database; null while nobody is.
		/// </summary>
		RalleRix.CUser CurrentUser { [return: MarshalAs(UnmanagedType.Interface)] get; }
		int UserCount { get; }
		/// <summary>
		/// These values are read from the COM object at run time through get-only BSTR properties;
		/// none of them is held in this assembly.
		/// </summary>
		string DEFAULT_USER_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_POWER_USER { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_LOGIN_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_MESSENGER_BROADCAST_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_FREE_QUERIESGUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		/// <summary>
		/// If Context is omitted, C# passes Type.Missing, which COM receives as a missing optional
		/// argument.
		/// </summary>
		bool CheckAccess([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IPermissions Permissions, [In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, Optional] object Context);
		bool CheckSystemAccess([In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID = "");
		void SetSystemAccess([In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In] bool Value, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID);
		bool CheckDashboardLayoutAccessByID([In, MarshalAs(UnmanagedType.BStr)] string LayoutID, [In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID = "");
		/// <summary>
		/// The true defaults of ReplaceExisting and AllUsers are compiled into each C# caller that
		/// omits them.
		/// </summary>
		void SetDashboardLayoutPermissionsFromDashboardLayout([In, MarshalAs(UnmanagedType.BStr)] string SourceLayoutID, [In, MarshalAs(UnmanagedType.BStr)] string TargetLayoutID, [In] bool ReplaceExisting = true);
		void RemoveDashboardLayoutPermissionsByID([In, MarshalAs(UnmanagedType.BStr)] string LayoutID, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID = "", [In] bool AllUsers = true);
		bool ShowDashboardLayoutPermissions([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.BStr)] string LayoutID, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID, [In, MarshalAs(UnmanagedType.Struct)] object PermissionItems);
		[return: MarshalAs(UnmanagedType.Interface)]
		VBA.Collection GetPermissionItems([In, MarshalAs(UnmanagedType.BStr)] string ViewPermissionGUID, [In, MarshalAs(UnmanagedType.BStr)] string EditPermissionGUID);
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetDisplayNameFromUserName([In, MarshalAs(UnmanagedType.BStr)] string UserName);
	    /// <summary>
	    /// One overload takes an int Permission with a FieldName, the other a permission string
	    /// with a UserGUID; each overload sits in its own vtable slot in this order.
	    /// </summary>
	    bool CheckSectionAccess(global::EvmeVio.ISection Section, int Permission, string FieldName);
	    bool CheckSectionAccess(global::EvmeVio.ISection Section, string PermissionGUID, string UserGUID = "");
	}
}
