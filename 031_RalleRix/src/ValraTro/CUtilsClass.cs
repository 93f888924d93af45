/*
 * Declares a runtime-callable wrapper for a COM coclass whose members are all implemented outside
 * .NET. Every method is extern with InternalCall, so the runtime forwards each call to the COM
 * object created from the class GUID. ClassInterfaceType.None means no class interface is
 * produced, so callers reach the members through the implemented _CUtils and CUtils interfaces.
 * Each member's MarshalAs settings decide how its arguments become COM types such as BSTR,
 * VARIANT, IDispatch or CURRENCY.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID is the class identifier, so constructing this class with new asks COM to create
    /// that object, and construction fails if no coclass with that GUID is registered.
    /// </summary>
    [ComImport, Guid("D9839A8C-54A1-47EF-A04C-B600DA0AB1BD"), ClassInterface(ClassInterfaceType.None)]
    public class CUtilsClass : _CUtils, CUtils
    {
        /// <summary>
        /// DispIds run from 0x60030000 to 0x60030013 with no gaps or repeats across the twenty
        /// members; late-bound callers dispatch by these numbers, so changing one breaks calls that
        /// rely on it.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitForm([In, MarshalAs(UnmanagedType.IDispatch)] object Form);
        /// <summary>
        /// TrxDate is optional with no DefaultParameterValue, so a C# caller that omits it passes
        /// default(DateTime).
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsValidTaxGroup([In] int TaxGroupId, [In, Optional] DateTime TrxDate);
        /// <summary>
        /// ReturnValue is an in/out VARIANT passed by reference, so the callee can replace the
        /// caller's object; Dataset is likewise in/out and optional, separate from the bool result.
        /// </summary>
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SelectExternalID([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Member, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ReturnValue, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Optional, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataSet Dataset);
        /// <summary>
        /// Value crosses as a VARIANT, so any automation-compatible value can be passed, not only a
        /// DateTime.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsDateInValidPeriod([In, MarshalAs(UnmanagedType.Struct)] object Value);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime GetDateForPayChqCalculations([In] DateTime ChqDate);
        /// <summary>
        /// The result comes back as a VARIANT, so callers receive it as object and must check its
        /// runtime type.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object SafeExternalID([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// SequenceNumber is always sent as a string, and SequenceNumberIsString is the only
        /// argument telling the callee how to treat it.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SequenceExist([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, MarshalAs(UnmanagedType.BStr)] string FieldName, [In, MarshalAs(UnmanagedType.BStr)] string SequenceNumber, [In] bool SequenceNumberIsString);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool PrinterIsConnected([In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
        /// <summary>
        /// Value is marshaled as COM CURRENCY, a 64-bit integer scaled by 10,000, so only four
        /// decimal places survive; for example 12.345678 crosses as 12.3457, and values outside
        /// that type's range fail conversion.
        /// </summary>
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object FormatPayAmount([In, MarshalAs(UnmanagedType.Currency)] decimal Value);
        /// <summary>
        /// Messages must be a VBA.Collection COM object, not a .NET collection.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShowErrorMessage([In, MarshalAs(UnmanagedType.BStr)] string Title, [In, MarshalAs(UnmanagedType.Interface)] VBA.Collection Messages);
        /// <summary>
        /// ExcludeForm is optional and marked IDispatchConstant, so when omitted C# supplies a null
        /// DispatchWrapper rather than Type.Missing; an omitted AllowSingleInstance passes false.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int CountOpenForms([Optional, In, MarshalAs(UnmanagedType.IDispatch), IDispatchConstant] object ExcludeForm, [Optional, In] bool AllowSingleInstance);
        /// <summary>
        /// CopyPermissions defaults to false, and an omitted TargetSection is passed as null.
        /// </summary>
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember AddVirtualMemberFromMember([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, MarshalAs(UnmanagedType.BStr)] string NewName, [Optional, In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection TargetSection, [In] bool CopyPermissions = false);
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime GetLastDayOfMonth([In] DateTime CurrentDate);
        /// <summary>
        /// The returned COM interface pointer is wrapped as CFilterUtils.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CFilterUtils GetFilterUtils();
        /// <summary>
        /// Most trailing parameters are optional, and the bool flags default to false.
        /// DocumentToPrint is passed by reference so the callee can write back through it.
        /// MailToPartnerId and MailToPartnerType have no DefaultParameterValue, so omitting them
        /// passes 0.
        /// </summary>
        [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SendEmail([In] bool ShowEditor, [In, MarshalAs(UnmanagedType.BStr)] string MailFrom, [In, MarshalAs(UnmanagedType.BStr)] string MailTo, [In, MarshalAs(UnmanagedType.BStr)] string Subject, [In, MarshalAs(UnmanagedType.BStr)] string Message, [Optional, In, MarshalAs(UnmanagedType.BStr)] string MailCC, [Optional, In, MarshalAs(UnmanagedType.BStr)] string MailBCC, [Optional, In, DefaultParameterValue(false)] bool HTMLMessage, [Optional, In, DefaultParameterValue(false)] bool IgnoreErrors, [Optional, In, MarshalAs(UnmanagedType.BStr)] string Attachments, [Optional, In, MarshalAs(UnmanagedType.BStr)] string AttachmentsName, [Optional, In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string EditorCaption, [Optional, In, DefaultParameterValue(false)] bool ShowDocumentToPrint, [In, Out, Optional, DefaultParameterValue(false)] ref bool DocumentToPrint, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture, [Optional, In, DefaultParameterValue(false)] bool DisplayMailItem, [Optional, In] int MailToPartnerId, [Optional, In] short MailToPartnerType);
        /// <summary>
        /// An omitted Culture is passed as null, and the BSTR result arrives as a .NET string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetEmailPublicityHtmlText([Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        /// <summary>
        /// HelpSectionId is 0 when the caller leaves it out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        public virtual extern void ShowHelpSection([In] int HelpSectionId = 0);
        /// <summary>
        /// objForm is passed by reference as IDispatch, so the callee may leave a different object
        /// in the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030011)]
        public virtual extern void SetGridsRowEvenOddColor([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object objForm);
        /// <summary>
        /// Selection is in/out: its incoming value goes to the COM side, and whatever string the
        /// callee leaves there replaces the caller's.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030012)]
        public virtual extern void ShowTemplateEditor([In, MarshalAs(UnmanagedType.BStr)] string Extension, [In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Selection);
        /// <summary>
        /// FileOpened is in/out while StartPath is input only; the in/out argument comes first
        /// here, unlike in ShowTemplateEditor.
        /// </summary>
        [DispId(0x60030013), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShowSelectAPicture([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileOpened, [In, MarshalAs(UnmanagedType.BStr)] string StartPath);
    }
}
