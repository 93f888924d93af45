/*
 * Exposes the COM backup class. It saves a database reached through an ADO connection to a file
 * and restores from one, and it has a mode setter, cancellation and progress input. The class has
 * no managed code: every method and event comes from the COM object. Its outgoing interface, named
 * in ComSourceInterfaces, delivers progress, messages, corruption alerts, folder requests and
 * additional-file requests as .NET events.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ADODB;

namespace QuabeVik
{
	[TypeLibType(2)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("QuabeVik.__CBackup\0")]
	[Guid("10666812-8885-4D20-BC0D-BD9229D94989")]
	[ComImport]
	public class CBackupClass : _CBackup, CBackup, __CBackup_Event
	{
		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetBackupMode([In] BackupModeEnum value);

		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Cancel();

		/// <summary>
		/// The two optional arguments are marshaled as VARIANTs. When they are left out, C# passes
		/// Type.Missing for them, so COM sees them as not supplied.
		/// </summary>
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Save([In] [MarshalAs(UnmanagedType.Interface)] Connection Connection, [In] [MarshalAs(UnmanagedType.BStr)] string DestinationFilePath, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object DoNotSaveDataTables, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object BackupSelection);

		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetSQLBackupProgress([In] short value);

		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ZipFileContainsDb([In] [MarshalAs(UnmanagedType.BStr)] string ZIPFile);

		/// <summary>
		/// IntelligentTableStructure defaults to false through DefaultParameterValue, and the two
		/// trailing strings may be omitted.
		/// </summary>
		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Restore([In] [MarshalAs(UnmanagedType.BStr)] string ConnectionString, [In] [MarshalAs(UnmanagedType.BStr)] string SourceFilePath, [In] [Optional] [DefaultParameterValue(false)] bool IntelligentTableStructure, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string MSAccessIgnoreRelations, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string MSAccessDBPassword);
        /// <summary>
        /// These extern events are wired to the COM connection point: adding a handler subscribes
        /// to the source interface, and removing it unsubscribes.
        /// </summary>
        public virtual extern event __CBackup_UpdateProgressEventHandler UpdateProgress;
        public virtual extern event __CBackup_ShowMessageEventHandler ShowMessage;
        public virtual extern event __CBackup_DatabaseCorruptionFoundEventHandler DatabaseCorruptionFound;
        public virtual extern event __CBackup_RequestAdditionalFilesEventHandler RequestAdditionalFiles;
        public virtual extern event __CBackup_RestoreAdditionalFilesEventHandler RestoreAdditionalFiles;
        public virtual extern event __CBackup_SelectFolderEventHandler SelectFolder;
	}
}
