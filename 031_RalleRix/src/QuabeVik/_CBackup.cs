/*
 * Declares the COM interface for backing up and restoring a database. It has the same members and
 * DispIds as CBackupClass, which implements it. Callers holding only this interface reach the same
 * COM object but none of its events, which arrive through a separate source interface.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ADODB;

namespace QuabeVik
{
	[Guid("E53B8124-362C-4569-A8DC-E4147D944BD4")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CBackup
	{
		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetBackupMode([In] BackupModeEnum value);

		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Cancel();

		/// <summary>
		/// Connection is passed as an ADODB interface pointer, so the COM side works with the
		/// caller's connection object itself.
		/// </summary>
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Save([In] [MarshalAs(UnmanagedType.Interface)] Connection Connection, [In] [MarshalAs(UnmanagedType.BStr)] string DestinationFilePath, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object DoNotSaveDataTables, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object BackupSelection);

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetSQLBackupProgress([In] short value);

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool ZipFileContainsDb([In] [MarshalAs(UnmanagedType.BStr)] string ZIPFile);

		/// <summary>
		/// MSAccessDBPassword is a BSTR like the two paths. All three trailing parameters may be
		/// left out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		bool Restore([In] [MarshalAs(UnmanagedType.BStr)] string ConnectionString, [In] [MarshalAs(UnmanagedType.BStr)] string SourceFilePath, [In] [Optional] [DefaultParameterValue(false)] bool IntelligentTableStructure, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string MSAccessIgnoreRelations, [Optional] [In] [MarshalAs(UnmanagedType.BStr)] string MSAccessDBPassword);
	}
}
