/*
 * Declares the COM dual interface that hands out RalleRix permission objects. These come at
 * system, designer object and section level, together with a permission category lookup by GUID
 * string and the default permissions.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
	/// <summary>
	/// Dispatch interface returning permission objects defined in RalleRix; DispIds must match the
	/// type library.
	/// </summary>
	[TypeLibType(4304)]
	[ComImport]
	[Guid("75D64C67-4EB7-403F-B985-BACA0CCE87A3")]
	public interface _CCustomPerms
	{
		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RalleRix.CCustomPermissions GetSystemLevelPermissions();

		[DispId(1610809345)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RalleRix.CCustomPermissions GetCustomDesignerObjectPermissions([In][MarshalAs(UnmanagedType.BStr)] string DesignerObjectID);

		[DispId(1610809346)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RalleRix.CCustomPermissions GetCustomPermissions([In][MarshalAs(UnmanagedType.BStr)] string Section);

		/// <summary>
		/// PermissionGuid crosses as a BSTR rather than a Guid, so the callee receives its text
		/// form exactly as passed.
		/// </summary>
		[DispId(1610809347)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetCustomPermissionCategory([In][MarshalAs(UnmanagedType.BStr)] string PermissionGuid);

		[DispId(1610809349)]
		[return: MarshalAs(UnmanagedType.Interface)]
		RalleRix.CCustomDefaultPerms GetCustomDefaultPerms();
	}
}
