/*
 * Declares the COM interop types through which managed code receives calls from dispatch-based COM
 * event sources and exchanges enumerated codes with them. The interfaces are IDispatch source
 * interfaces, so an incoming call reaches the method carrying the matching DispId, whatever its
 * position in the declaration. A handler passes results back to the COM caller by writing its [In,
 * Out] ref parameters. The ComVisible(false) delegates copy the signatures of individual interface
 * methods for managed subscribers, and the enums fix integer values that both sides of the interop
 * boundary must read the same way.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.Expando;
    using System.Security;

/// <summary>
/// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch, so callers reach these methods through
/// IDispatch::Invoke by DispId. Renumbering a DispId silently breaks that routing even though the
/// code still compiles. Most methods receive the CSegmentContainer that raised the request.
/// </summary>
[ComImport, Guid("0FC7A634-2EE6-423F-9EF0-1E2A03702230"), TypeLibType((short) 0x1050), InterfaceType((short) 2)]
public interface __CDefSegHandler
{
    /// <summary>
    /// Accounts is passed by reference, so a handler can fill or replace the collection and the
    /// caller sees the result after the call returns.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
    void RequestAccountIds([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection Accounts);
    /// <summary>
    /// The handler supplies the progress text by assigning Message. If it does not assign it, the
    /// caller keeps the string it passed in.
    /// </summary>
    [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void RequestValidationProgressStatus([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Message);
    /// <summary>
    /// The caller passes a current segment id in, and whatever the handler leaves in SegmentId is
    /// what the caller reads back.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
    void RequestSegmentValue([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In, Out] ref int SegmentId);
    /// <summary>
    /// No container is passed here, so the count the handler writes back cannot be tied to a
    /// particular container by this call alone.
    /// </summary>
    [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void RequestDetailCount([In, Out] ref int DetailCount);
    /// <summary>
    /// SectionType selects which section's value is asked for, and the answer comes back through
    /// the by-reference MemberValue string.
    /// </summary>
    [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void RequestSectionMemberValue([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In] ValraTro.SegmentDefSectionTypeEnum SectionType, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MemberValue);
    /// <summary>
    /// SegmentId is passed by value, so this is a one-way notification and nothing a handler does
    /// reaches the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void SetUnboundDefaultSegment([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In] int SegmentId);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    void SegmentValidationFailed([In, MarshalAs(UnmanagedType.BStr)] string SectionName);
}

    /// <summary>
    /// The signature must match RequestDetailCount exactly, including the by-reference count, or a
    /// handler of this type would not line up with the interface method.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CDefSegHandler_RequestDetailCountEventHandler([In, Out] ref int DetailCount);

    [ComVisible(false)]
    public delegate void __CDefSegHandler_RequestSegmentValueEventHandler([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In, Out] ref int SegmentId);

    [ComVisible(false)]
    public delegate void __CDefSegHandler_SetUnboundDefaultSegmentEventHandler([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In] int SegmentId);

    /// <summary>
    /// This is a dispatch source interface like the one above, so its methods are also matched by
    /// DispId rather than by declaration order.
    /// </summary>
    [ComImport, Guid("409D39AC-2352-4B24-852D-3FB8903FCE55"), TypeLibType((short) 0x1050), InterfaceType((short) 2)]
    public interface __CPhoenixAppEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void EmployeePayCodesChanged([In] int EmplId);
        /// <summary>
        /// The handler answers by setting IsAvailable. With no handler the caller reads back its
        /// own initial value.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void IsPhoenixAvailable([In, Out] ref bool IsAvailable);
        /// <summary>
        /// The new wizard form is returned through the by-reference interface pointer. A handler
        /// that does nothing leaves the caller's original reference in place.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestNewLabelsWizardInstance([In, Out, MarshalAs(UnmanagedType.Interface)] ref SyraLia.ILabelsWizardForm LabelsWizardForm);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void RequestNewPrintViewerInstance([In, Out, MarshalAs(UnmanagedType.Interface)] ref SyraLia.IPrintViewerForm PrintViewerForm);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void SessionDateChanged();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void ShowSelectAPicture([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileOpened, [In, MarshalAs(UnmanagedType.BStr)] string StartPath);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowSessionDateSelector();
        /// <summary>
        /// ShowReport mixes one-way inputs (ids, period bounds, flags) with two in/out values:
        /// Properties and IsPhoenixReport are both written back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void ShowReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In] DateTime StartPeriod, [In] DateTime EndPeriod, [In] SyraLia.DateListEnum DateOption, [In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties, [In] bool UpdateUsageData, [In, Out] ref bool IsPhoenixReport, [In] bool ShownFromDrillDown);
        /// <summary>
        /// Selection is in/out: the caller may seed it, and the handler's final value is returned.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowTemplateEditor([In, MarshalAs(UnmanagedType.BStr)] string Extension, [In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Selection);
    }

    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_EmployeePayCodesChangedEventHandler([In] int EmplId);

    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_IsPhoenixAvailableEventHandler([In, Out] ref bool IsAvailable);

    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_SessionDateChangedEventHandler();

    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_ShowSessionDateSelectorEventHandler();

    /// <summary>
    /// This interface declares a single formatting callback, again dispatched by DispId through
    /// IDispatch.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1050), Guid("B1A327A3-7DCE-48B9-867C-1E87E09F0E20"), InterfaceType((short) 2)]
    public interface __CSecsEvntDispatch
    {
        /// <summary>
        /// Both Handled and FormattedValue are written back, so a handler can report whether it
        /// produced text together with the text itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void FormatValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Handled, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FormattedValue);
    }

[ComImport, TypeLibType((short) 0x1050), Guid("376F6707-25ED-45E0-B12D-D95374C0AC07"), InterfaceType((short) 2)]
public interface __ISegmentAddWiz
{
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
    void ShowStructure();
}

    /// <summary>
    /// The delegate matches ShowStructure, which takes no arguments and returns nothing, so a
    /// subscriber gets no data back from this event.
    /// </summary>
    [ComVisible(false)]
    public delegate void __ISegmentAddWiz_ShowStructureEventHandler();

    /// <summary>
    /// No member has the value 0, so a default-initialized variable of this type holds 0, which
    /// matches none of the names.
    /// </summary>
    [Guid("4EA613A4-A501-46B3-B154-89887F5706D7")]
    public enum enuFormModeEnum
    {
        /// <summary>
        /// Members are listed by name, not by value. Order comparisons therefore follow the
        /// numbers: fmeModifQtyItem (1) sorts before fmeBatchInsert (5).
        /// </summary>
        fmeBatchInsert = 5,
        fmeDimOnly = 3,
        fmeModifQtyItem = 1,
        fmeReadOnly = 2,
        fmeReadOnlyWarehouseTrans = 4,
    }

    /// <summary>
    /// Values run from 1 to 8 without gaps, with gciNotAvailable taking 1. Code that steps through
    /// them numerically gets them in value order, not in the order listed here.
    /// </summary>
    [Guid("FC293BE5-2AF0-4D76-9D45-38553174E54C")]
    public enum enuGridColId
    {
        gciGridColAvailableQty = 8,
        gciGridColColQty = 4,
        gciGridColMatrixAssociationId = 3,
        gciGridColMatrixAttributeDesc = 2,
        gciGridColQtyInStock = 5,
        gciGridColQtyToReceive = 6,
        gciGridColReservedQty = 7,
        gciNotAvailable = 1,
    }

    [Guid("5B996F86-6B07-4AEF-9FFB-3A8FD077D4A3")]
    public enum enuGridModeEnum
    {
        gme1D = 1,
        gme2D = 2,
    }

    [Guid("0916AF62-A769-468D-9EB8-ADD400FF0507")]
    public enum enumComparableReportMode
    {
        /// <summary>
        /// crmNone is 0, so an uninitialized field of this type already reads as crmNone.
        /// </summary>
        crmCompare = 2,
        crmNone = 0,
        crmSave = 1,
    }

    /// <summary>
    /// Neither member is 0, so a default value of this type names no direction.
    /// </summary>
    [Guid("613DA9EA-A849-4A1A-B131-79561FA07E55")]
    public enum enumDirection
    {
        FromMe = 1,
        ToMe = 2,
    }

    [Guid("CAA2F8F1-79BE-42FF-836C-19DE8DFD2187")]
    public enum enumTypeOfCounter
    {
        /// <summary>
        /// tocCheck is 0, so an uninitialized value reads as tocCheck, not tocDefault.
        /// </summary>
        tocCheck = 0,
        tocDefault = 1,
    }

    [Guid("56DE093E-2BC5-46E5-979F-8429AB1F19D0")]
    public enum m_HistoricTransacReportFilter
    {
        /// <summary>
        /// No member is 0. The gap between dtrfSupplier (2) and dtrfCustomerPaymentDelay (3) is
        /// only in the listing order, not in the values.
        /// </summary>
        dtrfCustomer = 1,
        dtrfCustomerPaymentDelay = 3,
        dtrfSupplier = 2,
    }
}

namespace SyraLia
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.Expando;
    using System.Security;

    [Guid("9AE54298-4407-4915-A038-D99DC80B0E14")]
    public enum ACPChequeDateFormatEnum
    {
        /// <summary>
        /// cdfDDMMYYYY is 0, so an unset value defaults to day-month-year ordering.
        /// </summary>
        cdfDDMMYYYY = 0,
        cdfMMDDYYYY = 1,
        cdfYYYYMMDD = 2,
    }

    [Guid("731518F7-1768-4311-BA23-D237D32554FF")]
    public enum AskToPrintEnum
    {
        /// <summary>
        /// atpAsk is the only negative member. A zero-initialized value reads as atpDontPrint, not
        /// atpAsk.
        /// </summary>
        atpAsk = -1,
        atpDontPrint = 0,
        atpPrint = 1,
    }

    [Guid("2263A5EF-AC95-47ED-AA04-CBBBB78AEF2E")]
    public enum AssemblyStatusEnum
    {
        /// <summary>
        /// Listed alphabetically, but the values run asExpected 1, asInProgress 2, asCompleted 3.
        /// </summary>
        asCompleted = 3,
        asExpected = 1,
        asInProgress = 2,
    }

    /// <summary>
    /// Values do not follow the letter groups. For example, ccqaE1 through ccqaE3 are 8 to 10,
    /// while ccqaE4 is 20 and ccqaD8 is 0x10 (16). Refer to members by name rather than by assumed
    /// number. No member is 0.
    /// </summary>
    [Guid("E6242E07-13BF-4CEC-A432-FD8609BD7346")]
    public enum CCQAnnexEnum
    {
        ccqaAll = 1,
        ccqaB3 = 0x1a,
        ccqaB4 = 0x1b,
        ccqaB5 = 0x1c,
        ccqaB6 = 0x1d,
        ccqaB7 = 0x1e,
        ccqaB8 = 0x1f,
        ccqaC3 = 2,
        ccqaC4 = 3,
        ccqaC5 = 4,
        ccqaC6 = 5,
        ccqaC7 = 6,
        ccqaC8 = 7,
        ccqaD3 = 11,
        ccqaD4 = 12,
        ccqaD5 = 13,
        ccqaD6 = 14,
        ccqaD7 = 15,
        ccqaD8 = 0x10,
        ccqaE1 = 8,
        ccqaE2 = 9,
        ccqaE3 = 10,
        ccqaE4 = 20,
        ccqaE5 = 0x15,
        ccqaE6 = 0x16,
        ccqaF1 = 0x17,
        ccqaF2 = 0x18,
        ccqaF3 = 0x19,
        ccqaN1 = 0x23,
        ccqaN2 = 0x24,
        ccqaN3 = 0x25,
        ccqaR = 0x20,
        ccqaR1 = 0x21,
        ccqaR2 = 0x22,
        ccqaT3 = 0x11,
        ccqaT4 = 0x12,
        ccqaT5 = 0x13,
    }

    [Guid("731CBB34-9E23-4A34-8C81-25109D81DCAF")]
    public enum CCQLearningPeriodEnum
    {
        /// <summary>
        /// ccqlCompagnon is 1, and the apprentice levels follow in order. ccqlApprenti9 takes 7,
        /// the next free number, not 9.
        /// </summary>
        ccqlApprenti1 = 2,
        ccqlApprenti2 = 3,
        ccqlApprenti3 = 4,
        ccqlApprenti4 = 5,
        ccqlApprenti5 = 6,
        ccqlApprenti9 = 7,
        ccqlCompagnon = 1,
    }

    [Guid("045BA95D-0CDC-4439-8FC5-565641C8EDFC")]
    public enum CCQRegion
    {
        /// <summary>
        /// These identifiers contain accented letters, which C# allows. Renaming or re-encoding the
        /// source file changes the member names other code binds to.
        /// </summary>
        ccqrAbitibiTémiscamingue = 10,
        ccqrBaiJames = 12,
        ccqrBasStLaurentGaspésie = 3,
        ccqrCôteNord = 11,
        ccqrEstrie = 7,
        ccqrExterieur = 1,
        ccqrGrandMontréal = 8,
        ccqrIleDeLaMadeleine = 2,
        ccqrMauricieBoisFranc = 6,
        ccqrOutaouais = 9,
        ccqrQuébec = 5,
        ccqrSaguenayLacStJean = 4,
    }

    [Guid("BFA86BBA-1E5A-4BF0-9541-540622CE00C4")]
    public enum CCQSector
    {
        ccqoA = 1,
        ccqoB = 2,
        ccqoC = 3,
        ccqoD = 4,
    }

    [Guid("66FDB8DC-1BDC-4754-80C2-B28E7371AB2F")]
    public enum CCQStatus
    {
        /// <summary>
        /// Values are consecutive from 1 to 11 even though the letter suffixes skip letters, so
        /// ccqsE is 4, not 5.
        /// </summary>
        ccqsA = 1,
        ccqsB = 2,
        ccqsC = 3,
        ccqsE = 4,
        ccqsF = 5,
        ccqsH = 6,
        ccqsI = 7,
        ccqsJ = 8,
        ccqsL = 9,
        ccqsR = 10,
        ccqsS = 11,
    }

    /// <summary>
    /// The digits in a member name are not its value. For example, ccqt168 is 150, ccqt174 is 5,
    /// and ccqt255 is 0x87 (135). Hex and decimal literals are mixed, and the highest value shown
    /// is 0x99 (153), so a new member must choose an unused number.
    /// </summary>
    [Guid("57D1AEF7-84C7-4BF9-B889-CEAF7C7AD088")]
    public enum CCQTradeEnum
    {
        ccqt110 = 1,
        ccqt130 = 2,
        ccqt140 = 3,
        ccqt160 = 4,
        ccqt168 = 150,
        ccqt174 = 5,
        ccqt190 = 6,
        ccqt200 = 7,
        ccqt210 = 8,
        ccqt220 = 9,
        ccqt222 = 10,
        ccqt230 = 11,
        ccqt240 = 12,
        ccqt255 = 0x87,
        ccqt257 = 0x88,
        ccqt263 = 0x89,
        ccqt264 = 13,
        ccqt265 = 0x8a,
        ccqt266 = 14,
        ccqt267 = 0x8b,
        ccqt268 = 15,
        ccqt269 = 140,
        ccqt272 = 0x10,
        ccqt274 = 0x11,
        ccqt280 = 0x12,
        ccqt290 = 0x13,
        ccqt300 = 20,
        ccqt310 = 0x15,
        ccqt311 = 0x16,
        ccqt312 = 0x17,
        ccqt313 = 0x8d,
        ccqt324 = 0x18,
        ccqt326 = 0x19,
        ccqt331 = 0x1a,
        ccqt333 = 0x1b,
        ccqt336 = 0x1c,
        ccqt337 = 0x1d,
        ccqt338 = 30,
        ccqt339 = 0x1f,
        ccqt347 = 0x20,
        ccqt348 = 0x21,
        ccqt349 = 0x22,
        ccqt350 = 0x23,
        ccqt352 = 0x24,
        ccqt370 = 0x25,
        ccqt372 = 0x26,
        ccqt380 = 0x27,
        ccqt390 = 40,
        ccqt400 = 0x29,
        ccqt412 = 0x2a,
        ccqt414 = 0x2b,
        ccqt416 = 0x2c,
        ccqt418 = 0x2d,
        ccqt500 = 0x97,
        ccqt538 = 0x2e,
        ccqt601 = 0x2f,
        ccqt602 = 0x30,
        ccqt603 = 0x31,
        ccqt604 = 0x8e,
        ccqt605 = 50,
        ccqt606 = 0x33,
        ccqt607 = 0x34,
        ccqt608 = 0x35,
        ccqt609 = 0x86,
        ccqt610 = 0x8f,
        ccqt611 = 0x90,
        ccqt612 = 0x91,
        ccqt613 = 0x36,
        ccqt614 = 0x92,
        ccqt616 = 0x37,
        ccqt617 = 0x38,
        ccqt618 = 0x39,
        ccqt619 = 0x3a,
        ccqt620 = 0x3b,
        ccqt621 = 0x93,
        ccqt622 = 0x98,
        ccqt625 = 60,
        ccqt626 = 0x3d,
        ccqt627 = 0x3e,
        ccqt629 = 0x3f,
        ccqt642 = 0x40,
        ccqt643 = 0x41,
        ccqt644 = 0x42,
        ccqt645 = 0x43,
        ccqt646 = 0x44,
        ccqt647 = 0x45,
        ccqt655 = 70,
        ccqt659 = 0x47,
        ccqt665 = 0x48,
        ccqt666 = 0x49,
        ccqt683 = 0x4a,
        ccqt684 = 0x4b,
        ccqt685 = 0x4c,
        ccqt693 = 0x4d,
        ccqt696 = 0x99,
        ccqt697 = 0x4e,
        ccqt698 = 0x4f,
        ccqt699 = 80,
        ccqt700 = 0x51,
        ccqt701 = 0x52,
        ccqt705 = 0x53,
        ccqt707 = 0x54,
        ccqt709 = 0x55,
        ccqt711 = 0x56,
        ccqt713 = 0x57,
        ccqt715 = 0x58,
        ccqt719 = 0x59,
        ccqt721 = 90,
        ccqt723 = 0x5b,
        ccqt724 = 0x5c,
        ccqt725 = 0x5d,
        ccqt727 = 0x5e,
        ccqt729 = 0x5f,
        ccqt730 = 0x60,
        ccqt731 = 0x61,
        ccqt732 = 0x62,
        ccqt733 = 0x63,
        ccqt735 = 100,
        ccqt737 = 0x65,
        ccqt738 = 0x66,
        ccqt739 = 0x67,
        ccqt743 = 0x68,
        ccqt745 = 0x69,
        ccqt747 = 0x6a,
        ccqt749 = 0x6b,
        ccqt751 = 0x6c,
        ccqt752 = 0x94,
        ccqt753 = 0x6d,
        ccqt761 = 110,
        ccqt762 = 0x6f,
        ccqt763 = 0x70,
        ccqt765 = 0x71,
        ccqt767 = 0x72,
        ccqt769 = 0x73,
        ccqt771 = 0x74,
        ccqt773 = 0x75,
        ccqt775 = 0x76,
        ccqt776 = 0x77,
        ccqt777 = 120,
        ccqt778 = 0x95,
        ccqt779 = 0x79,
        ccqt781 = 0x7a,
        ccqt783 = 0x7b,
        ccqt785 = 0x7c,
        ccqt787 = 0x7d,
        ccqt791 = 0x7e,
        ccqt792 = 0x7f,
        ccqt793 = 0x80,
        ccqt794 = 0x81,
        ccqt796 = 130,
        ccqt797 = 0x83,
        ccqt798 = 0x84,
        ccqt799 = 0x85,
    }

    [Guid("895197C7-6CBF-412C-926C-B6F68E3EE277")]
    public enum CCQUnionEnum
    {
        /// <summary>
        /// ccquNone is 0, so an unset union field reads as no union.
        /// </summary>
        ccquCPQMC = 4,
        ccquCSD = 1,
        ccquCSN = 2,
        ccquFTQ = 5,
        ccquNone = 0,
        ccquSQC = 3,
    }

    [Guid("72E1B651-AD9F-4B16-8C88-CD855AD3FC4D")]
    public enum ComputeKitOptionEnum
    {
        /// <summary>
        /// ckoItemPrice is 0 and is the value an uninitialized option takes.
        /// </summary>
        ckoItemPrice = 0,
        ckoKitDetailsEditable = 2,
        ckoKitDetailsPrice = 1,
    }

    /// <summary>
    /// cvmInvoiceAndOrder (3) equals cvmInvoice | cvmOrder (1 | 2), but the type has no Flags
    /// attribute, so only these three values are named.
    /// </summary>
    [Guid("29F749E7-4E7D-47E9-AB67-68586BE5B94A")]
    public enum CreditValidationModeEnum
    {
        cvmInvoice = 1,
        cvmInvoiceAndOrder = 3,
        cvmOrder = 2,
    }

    /// <summary>
    /// These are plain codes, not flags: cscView (3) equals cscAdd | cscEdit (1 | 2), so combining
    /// them bitwise would collide.
    /// </summary>
    [Guid("B34DCDF2-F36A-48AE-8785-20095400C769")]
    public enum CustomSecurityCheckEnum
    {
        cscAdd = 1,
        cscDelete = 4,
        cscEdit = 2,
        cscView = 3,
    }
}
