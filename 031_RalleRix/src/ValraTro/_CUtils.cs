/*
 * Declares the COM interface for a set of shared helper routines: form setup, tax-group and date
 * checks, external ID lookup, sequence and printer checks, pay-amount formatting, email sending
 * and several dialogs. Every member is InternalCall, so its body is supplied by the COM object
 * behind the interface rather than by managed code. Strings cross as BSTRs, object-typed values as
 * VARIANTs and forms as IDispatch pointers. The callee can write back to ref parameters.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    /// <summary>
    /// The Guid is the interface ID the runtime asks the COM object for. It must match the ID that
    /// object publishes, or casting the object to this interface fails with InvalidCastException.
    /// </summary>
    [Guid("F71C07E1-D3C2-4CB6-ADCE-0A1E3954F031"), ComImport, TypeLibType((short) 0x10d0)]
    public interface _CUtils
    {
        /// <summary>
        /// Each DispId identifies its member for late-bound IDispatch calls, so renumbering one
        /// sends such callers to a different member or to none.
        /// </summary>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitForm([In, MarshalAs(UnmanagedType.IDispatch)] object Form);
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsValidTaxGroup([In] int TaxGroupId, [In, Optional] DateTime TrxDate);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        bool SelectExternalID([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Member, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ReturnValue, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Optional, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSet Dataset);
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsDateInValidPeriod([MarshalAs(UnmanagedType.Struct), In] object Value);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        DateTime GetDateForPayChqCalculations([In] DateTime ChqDate);
        [DispId(0x60030005)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object SafeExternalID([MarshalAs(UnmanagedType.Struct), In] object Value);
        /// <summary>
        /// SequenceNumber is declared as a string even for numeric sequences, and
        /// SequenceNumberIsString tells the callee which kind it is.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool SequenceExist([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, MarshalAs(UnmanagedType.BStr)] string FieldName, [In, MarshalAs(UnmanagedType.BStr)] string SequenceNumber, [In] bool SequenceNumberIsString);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        bool PrinterIsConnected([In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object FormatPayAmount([In, MarshalAs(UnmanagedType.Currency)] decimal Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030009)]
        void ShowErrorMessage([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.Interface)] Collection Messages);
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        int CountOpenForms([In, MarshalAs(UnmanagedType.IDispatch), IDispatchConstant, Optional] object ExcludeForm, [Optional, In] bool AllowSingleInstance);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IMember AddVirtualMemberFromMember([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, MarshalAs(UnmanagedType.BStr)] string NewName, [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection TargetSection, [In] bool CopyPermissions = false);
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)]
        DateTime GetLastDayOfMonth([In] DateTime CurrentDate);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CFilterUtils GetFilterUtils();
        [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)]
        bool SendEmail([In] bool ShowEditor, [In, MarshalAs(UnmanagedType.BStr)] string MailFrom, [In, MarshalAs(UnmanagedType.BStr)] string MailTo, [In, MarshalAs(UnmanagedType.BStr)] string Subject, [In, MarshalAs(UnmanagedType.BStr)] string Message, [In, Optional, MarshalAs(UnmanagedType.BStr)] string MailCC, [In, Optional, MarshalAs(UnmanagedType.BStr)] string MailBCC, [In, DefaultParameterValue(false), Optional] bool HTMLMessage, [DefaultParameterValue(false), In, Optional] bool IgnoreErrors, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Attachments, [MarshalAs(UnmanagedType.BStr), Optional, In] string AttachmentsName, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string EditorCaption, [DefaultParameterValue(false), Optional, In] bool ShowDocumentToPrint, [Optional, In, Out, DefaultParameterValue(false)] ref bool DocumentToPrint, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture, [Optional, DefaultParameterValue(false), In] bool DisplayMailItem, [In, Optional] int MailToPartnerId, [In, Optional] short MailToPartnerType);
        [DispId(0x6003000f), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetEmailPublicityHtmlText([MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030010)]
        void ShowHelpSection([In] int HelpSectionId = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030011)]
        void SetGridsRowEvenOddColor([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objForm);
        [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowTemplateEditor([MarshalAs(UnmanagedType.BStr), In] string Extension, [MarshalAs(UnmanagedType.BStr), In] string Path, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Selection);
        [DispId(0x60030013), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowSelectAPicture([MarshalAs(UnmanagedType.BStr), Out, In] ref string FileOpened, [MarshalAs(UnmanagedType.BStr), In] string StartPath);
    }
}
