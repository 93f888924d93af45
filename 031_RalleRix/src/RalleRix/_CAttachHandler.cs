/*
 * Declares a COM-imported dual interface over an attachment handler. Callers load an attachment
 * list from an XML string, then create, open and delete attachments by file name. Pending changes
 * are committed or rolled back either all at once or filtered by an AttachmentStatusEnum value.
 * Results travel as bool flags, counts, VBA.Collection objects and BSTR strings, and every member
 * is forwarded to the COM object under the same vtable-order and DispId rules as the other
 * interfaces here.
 */
using LormeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace RalleRix
{
    /// <summary>
    /// The same attribute set as the other interfaces: the GUID is the interface ID queried on
    /// cast, and FNonExtensible tells IDispatch clients the member set is fixed.
    /// </summary>
    [Guid("8D8B4F0F-60A8-4DAB-8885-1CF10D6EC893"),
        InterfaceType(ComInterfaceType.InterfaceIsDual),
        ComImport,
        TypeLibType((short)(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable))
    ]
    public interface _CAttachHandler
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809348)]
        CAttach GetAttachment([In, MarshalAs(UnmanagedType.BStr)] string InFilename);
        /// <summary>
        /// A VBA.Collection hands its items back as object, so callers must cast each one
        /// themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809349)]
        VBA.Collection GetActiveAttachments();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809350)]
        void InitializeAttachmentList([MarshalAs(UnmanagedType.BStr), In] string AttachmentXML);
        /// <summary>
        /// Path is [Optional] with no default given here, while SystemAttach and RefreshCache
        /// default to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809351)]
        bool CreateAttachment([In] AttachmentSourceEnum AttachmentSource, [Optional, MarshalAs(UnmanagedType.BStr), In] string Path, [In] bool SystemAttach = false, [In] bool RefreshCache = false);
        /// <summary>
        /// hwnd is passed [In, Out] by reference, so the callee can write a value back into the
        /// caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809355)]
        void OpenAttachment([In, Out] ref int hwnd, [MarshalAs(UnmanagedType.BStr), In] string strFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809356)]
        bool CommitAllAttachments();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809357)]
        bool RollbackAllAttachments();
        /// <summary>
        /// Status-filtered forms of CommitAllAttachments and RollbackAllAttachments, each taking a
        /// single AttachmentStatusEnum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809358)]
        bool CommitAttachments([In] AttachmentStatusEnum Status);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809359)]
        bool RollbackAttachments([In] AttachmentStatusEnum Status);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809360)]
        bool DeleteAttachment([MarshalAs(UnmanagedType.BStr), In] string strFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809363)]
        void DeleteAllAttachments();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809366)]
        int GetAttachmentCountByStatus([In] AttachmentStatusEnum Status, [In] bool ExcludeSystemAttachment = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809369)]
        void SelectScanner();
        /// <summary>
        /// CurrentAttachments is an in/out BSTR, so the caller's string may be replaced when the
        /// call returns; ReadOnly defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime),
        DispId(1610809370)]
        bool ShowForm([In, Out, MarshalAs(UnmanagedType.BStr)] ref string CurrentAttachments, [In] bool ReadOnly = false);
        global::VBA.Collection Attachments { get; }
        string AttachmentListXML { get; }
        /// <summary>
        /// IndexerName makes this C# indexer appear to COM and other languages as a property named
        /// AttachmentDescription, keyed by Filename.
        /// </summary>
        [global::System.Runtime.CompilerServices.IndexerName("AttachmentDescription")] string this[string Filename] { get; set; }
    }
}
