/*
 * Declares a COM proxy with a single SendEmail call that returns a bool. It takes the sender,
 * recipients, subject and body as BSTRs, plus a long tail of optional switches and strings.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("ACE10DC1-3FD8-44A5-8909-7752A6B43947"), ClassInterface(ClassInterfaceType.None)]
    public class CSendEmailClass : _CSendEmail, CSendEmail
    {
        /// <summary>
        /// DocumentToPrint is the only argument passed by reference, so apart from the return value
        /// it is the only thing that can come back to the caller. HTMLMessage, IgnoreErrors,
        /// ShowDocumentToPrint, DocumentToPrint and DisplayMailItem default to false.
        /// </summary>
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SendEmail([In] bool ShowEditor, [In, MarshalAs(UnmanagedType.BStr)] string MailFrom, [In, MarshalAs(UnmanagedType.BStr)] string MailTo, [In, MarshalAs(UnmanagedType.BStr)] string Subject, [In, MarshalAs(UnmanagedType.BStr)] string Message, [In, Optional, MarshalAs(UnmanagedType.BStr)] string MailCC, [In, MarshalAs(UnmanagedType.BStr), Optional] string MailBCC, [In, Optional, DefaultParameterValue(false)] bool HTMLMessage, [In, Optional, DefaultParameterValue(false)] bool IgnoreErrors, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Attachments, [In, Optional, MarshalAs(UnmanagedType.BStr)] string AttachmentsName, [In, Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string EditorCaption, [In, Optional, DefaultParameterValue(false)] bool ShowDocumentToPrint, [In, Optional, DefaultParameterValue(false), Out] ref bool DocumentToPrint, [In, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.ICulture Culture, [In, Optional, DefaultParameterValue(false)] bool DisplayMailItem, [In, Optional] int MailToPartnerId, [In, Optional] short MailToPartnerType);
    }
}
