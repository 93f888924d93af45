/*
 * Declares a COM dual interface for a backup helper. Initialize receives a BackupOperationEnum
 * plus optional source and target connection strings, a file name and a target DBMS. Execute takes
 * no arguments, so within this interface Initialize is the one way to set up what Execute runs.
 * CheckForBackup and RestorePreviousBackup likewise take no input, and Cancel returns nothing.
 */
using System;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [
       // Interface GUID
       Guid("5DA9EEC3-E465-497A-A15C-3BA94D6F962D"),
       // This interface is known to COM
       ComImport,
       // It derives (indirectly) from IDispatch, so late-bound clients can call it
       InterfaceType(ComInterfaceType.InterfaceIsDual),
       // We can set additional interface characteristics
       TypeLibType((short)(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable))
    ]
    public interface _CBackupHelper 
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809358)]
        void Cancel();
        /// <summary>
        /// Only Operation is required; the other four parameters are [Optional] with no default
        /// value given in this declaration, and TargetDBMS uses the SysaFen.DBMSEnum type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809363)]
        bool Initialize(
            [In] BackupOperationEnum Operation,
            [Optional, In, MarshalAs(UnmanagedType.BStr)] string SourceConnectionString,
            [Optional, In, MarshalAs(UnmanagedType.BStr)] string TargetConnectionString,
            [Optional, In, MarshalAs(UnmanagedType.BStr)] string Filename,
            [Optional, In] SysaFen.DBMSEnum TargetDBMS
        );

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809364)]
        bool Execute();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809365)]
        bool CheckForBackup();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809367)]
        bool RestorePreviousBackup();
    }
}
