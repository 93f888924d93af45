/*
 * Managed handle to a COM attachment handler. C# new CAttachHandlerClass() creates the COM object
 * whose CLSID is the GuidAttribute value. Every member is an extern InternalCall that the runtime
 * forwards to that object, so no logic runs in managed code. Callers load a list from XML, then
 * create, open, delete and describe attachments, and commit or roll back either all changes or
 * only those with a given AttachmentStatusEnum. State can be read back as a VBA.Collection, as XML
 * or as a count per status, and the AttachmentsChange event is wired through the __CAttachHandler
 * source interface.
 */
namespace RalleRix
{
    /// <summary>
    /// FCanCreate marks this class as creatable through COM. The event source lets managed code
    /// subscribe through __CAttachHandler_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("RalleRix.__CAttachHandler\0")]
    [System.Runtime.InteropServices.GuidAttribute("02E330F6-EC76-4C46-BA1E-D72A7BA38DDA")]
    public class CAttachHandlerClass : _CAttachHandler, CAttachHandler, __CAttachHandler_Event
    {
        /// <summary>
        /// Filename crosses as a BSTR and the result as a CAttach interface pointer, whose only
        /// member is the read-only Filename. Like every DispId here, its DispId must match the COM
        /// server's, since late-bound dispatch finds members by that number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern RalleRix.CAttach GetAttachment([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InFilename);

        /// <summary>
        /// Returns a VBA.Collection, the same type as the Attachments property; whether the two
        /// hold the same items is decided by the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetActiveAttachments();

        /// <summary>
        /// Takes the whole list as one XML BSTR, the same string type AttachmentListXML returns;
        /// the COM side decides what the XML must contain.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern void InitializeAttachmentList([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AttachmentXML);

        /// <summary>
        /// Path is optional. SystemAttach and RefreshCache default to false when omitted. A false
        /// return reports failure rather than an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        public virtual extern bool CreateAttachment([System.Runtime.InteropServices.InAttribute()] RalleRix.AttachmentSourceEnum AttachmentSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [System.Runtime.InteropServices.InAttribute()] bool SystemAttach = false, [System.Runtime.InteropServices.InAttribute()] bool RefreshCache = false);

        /// <summary>
        /// hwnd is passed by reference In/Out as a 32-bit int, so the callee may write a value
        /// back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        public virtual extern void OpenAttachment([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int hwnd, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

        /// <summary>
        /// Takes no arguments; check the bool result before treating changes as kept, since it is
        /// the only outcome value returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        public virtual extern bool CommitAllAttachments();

        /// <summary>
        /// Same shape as CommitAllAttachments: no arguments and a bool result to check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        public virtual extern bool RollbackAllAttachments();

        /// <summary>
        /// CommitAttachments and RollbackAttachments act only on attachments matching Status. The
        /// All variants act without that filter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        public virtual extern bool CommitAttachments([System.Runtime.InteropServices.InAttribute()] RalleRix.AttachmentStatusEnum Status);

        /// <summary>
        /// Takes the same AttachmentStatusEnum filter as CommitAttachments, so one Status value
        /// selects the group either to commit or to roll back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        public virtual extern bool RollbackAttachments([System.Runtime.InteropServices.InAttribute()] RalleRix.AttachmentStatusEnum Status);

        /// <summary>
        /// Identifies the attachment by file name as a BSTR, like OpenAttachment and the
        /// AttachmentDescription indexer; the bool result is its only outcome.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        public virtual extern bool DeleteAttachment([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strFileName);

        /// <summary>
        /// Returns void, unlike DeleteAttachment, so the caller gets no success flag; read
        /// Attachments or a count afterwards to see the effect.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        public virtual extern void DeleteAllAttachments();

        /// <summary>
        /// With ExcludeSystemAttachment left at false, attachments created as system attachments
        /// are included in the count.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        public virtual extern int GetAttachmentCountByStatus([System.Runtime.InteropServices.InAttribute()] RalleRix.AttachmentStatusEnum Status, [System.Runtime.InteropServices.InAttribute()] bool ExcludeSystemAttachment = false);

        /// <summary>
        /// Takes no arguments and returns nothing; any state it changes stays inside the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        public virtual extern void SelectScanner();

        /// <summary>
        /// CurrentAttachments is In/Out and may be rewritten by the form. ReadOnly defaults to
        /// false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        public virtual extern bool ShowForm([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string CurrentAttachments, [System.Runtime.InteropServices.InAttribute()] bool ReadOnly = false);
        /// <summary>
        /// Subscribing with += goes through __CAttachHandler_Event, and the runtime connects to the
        /// source interface named in ComSourceInterfaces, where the trailing \0 ends the interface
        /// list.
        /// </summary>
        public virtual extern event __CAttachHandler_AttachmentsChangeEventHandler AttachmentsChange;
        /// <summary>
        /// Get-only, so managed code can read the VBA.Collection but cannot assign a different one.
        /// </summary>
        public virtual extern global::VBA.Collection Attachments { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Get-only XML string; since it has no setter, InitializeAttachmentList is the member here
        /// that takes XML in.
        /// </summary>
        public virtual extern string AttachmentListXML { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// IndexerName makes C# handler[filename] appear as the property AttachmentDescription in
        /// metadata; the key is a file name string, and the value can be both read and written.
        /// </summary>
        [global::System.Runtime.CompilerServices.IndexerName("AttachmentDescription")] public virtual extern string this[string Filename] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }
}
