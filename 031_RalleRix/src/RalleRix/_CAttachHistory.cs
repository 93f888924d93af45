/*
 * Declares a two-method COM dual interface for an attachment history list. AddHistory takes no
 * arguments, so within this interface the only way to hand it an attachment is an earlier
 * InitializeHistoryList call on the same object.
 */
using LormeVio;
using System;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace RalleRix
{
    [Guid("5EB1E7CD-66B4-44E2-A05A-E99E4F8474FE"),
        InterfaceType(ComInterfaceType.InterfaceIsDual),
        ComImport,
        TypeLibType((short)(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable))
    ]
    public interface _CAttachHistory
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809347)]
        void InitializeHistoryList([In, MarshalAs(UnmanagedType.Interface)] CAttach objAttachment);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809348)]
        void AddHistory();
    }
}
