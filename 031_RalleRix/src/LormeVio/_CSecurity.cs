using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	/// <summary>
	/// Returns an int rather than a bool, so callers should compare against the values the library
	/// uses, not assume 0 or 1.
	/// </summary>
	[ComImport, Guid("7B0013C7-D481-4FB3-8A92-219B8ABAB58B"), TypeLibType((short) 0x10d0)]
	public interface _CSecurity
	{
		[DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int IsAdministrator();
		/// <summary>
		/// The user logged in to the open database; null while nobody is.
		/// </summary>
		RalleRix.CUser CurrentUser { [return: MarshalAs(UnmanagedType.Interface)] get; }
		int UserCount { get; }
		string DEFAULT_USER_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_POWER_USER { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_LOGIN_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_MESSENGER_BROADCAST_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string PERMISSION_CREATE_DASHBOARD_FREE_QUERIESGUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
		bool CheckAccess([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IPermissions Permissions, [In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, Optional] object Context);
		bool CheckSystemAccess([In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID = "");
		void SetSystemAccess([In, MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In] bool Value, [In, MarshalAs(UnmanagedType.BStr)] string UserGUID);
	}
}
