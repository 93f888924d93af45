/*
 * Declares managed wrappers for COM classes whose methods return recordsets, dates, strings and
 * status values, plus three COM-visible enums and two dual interfaces. Each method is extern with
 * InternalCall and MethodCodeType.Runtime, so the CLR runs no managed body and forwards the call
 * through the COM interface the class implements. The DispId on each member is the identifier that
 * late-bound IDispatch callers use. Strings cross the boundary as BSTRs, and most query methods
 * hand back a SysaFen.CRecordset interface pointer. No state is kept on the managed side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    /// <summary>
    /// ClassInterface None means no class interface is generated, so callers reach these methods
    /// through _CSupplierQueries or CSupplierQueries. Unlike the three helper classes below, this
    /// coclass carries no FCanCreate type-library flag.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("5C07E0BB-BF97-4B42-8AF8-147270EE386E")]
    public class CSupplierQueriesClass : _CSupplierQueries, CSupplierQueries
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHistoryList([In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo);
        /// <summary>
        /// Takes the same two optional dates with the same DateTimeConstant default as
        /// OpenSuppHistoryList, but keyed by ExProjId instead of a supplier id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHistoryListProj([In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo);
        /// <summary>
        /// WhereClause, OrderByClause, FieldListToSelect and GroupByClause are passed through as
        /// raw BSTR text and default to empty strings. IncludeHoldback is Optional with no
        /// DefaultParameterValue, so C# supplies false when it is omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppAgingTransactions([In] bool IncludeSuppPaidInvoices, [In] int ExSuppId, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string WhereClause, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string OrderByClause, [Optional, DefaultParameterValue(false), In] bool AtLeastOneRecordPerCurrency, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string FieldListToSelect, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string GroupByClause, [Optional, In] bool IncludeHoldback);
        /// <summary>
        /// Has the same parameter list, order and defaults as OpenSuppAgingTransactions under its
        /// own DispId. A change to one signature should be mirrored in the other so callers can
        /// switch between them.
        /// </summary>
        [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppAgingTransactionsDueDate([In] bool IncludeSuppPaidInvoices, [In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string WhereClause, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string OrderByClause, [In, Optional, DefaultParameterValue(false)] bool AtLeastOneRecordPerCurrency, [DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), Optional, In] string FieldListToSelect, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string GroupByClause, [Optional, In] bool IncludeHoldback);
        /// <summary>
        /// StripRecordList is Optional with no DefaultParameterValue, so an omitted argument is
        /// filled by the C# default for string rather than by an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppOpenRec([In] int InSuppID, [Optional, In, MarshalAs(UnmanagedType.BStr)] string StripRecordList);
        [DispId(0x6005000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppOpenPurcOrd([In] int InSuppID, [In, MarshalAs(UnmanagedType.BStr), Optional] string StripRecordList);
        /// <summary>
        /// PurcType has no DefaultParameterValue, so an omitted argument arrives as the enum's
        /// underlying value 0.
        /// </summary>
        [DispId(0x6005000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppPurcOpenExpectedRec([In] int InSuppID, [Optional, In] SyraLia.PurchaseTypeEnum PurcType);
        /// <summary>
        /// Unlike the history lists, DateFrom is required here and has no DateTimeConstant default.
        /// </summary>
        [DispId(0x6005000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom);
        /// <summary>
        /// Criterias is marked In and Out and passed by ref, so the server may write a new BSTR
        /// back into the caller's variable. Callers must pass an assignable string, even though its
        /// declared default is empty.
        /// </summary>
        [DispId(0x6005000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppProjPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom, [Out, In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string Criterias);
        /// <summary>
        /// EndDate falls back to the same DateTimeConstant value as the other date parameters when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6005000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenPurcBalanceAtDate([In] int InPurcId, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime EndDate);
        /// <summary>
        /// Every parameter is optional, so a bare call passes InSuppID 0, ExSegmentId 0 and the
        /// constant DateTo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6005000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppBalance([Optional, In, DefaultParameterValue(0)] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [Optional, DefaultParameterValue(0), In] int ExSegmentId, [In, MarshalAs(UnmanagedType.BStr), Optional] string GroupByClause);
        /// <summary>
        /// The "= 0" syntax on ExSegmentId emits the same Optional and DefaultParameterValue
        /// metadata as the attribute form used on neighbouring methods, so callers see identical
        /// behaviour.
        /// </summary>
        [DispId(0x60050010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppBalanceProj([In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// Takes no date bound, only the project and an optional segment defaulting to 0.
        /// </summary>
        [DispId(0x60050011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHoldbackBalanceProj([In] int ExProjId, [In] int ExSegmentId = 0);
        /// <summary>
        /// Returns a recordset for one supplier id and has no filters or defaults.
        /// </summary>
        [DispId(0x60050012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppOpenCredits([In] int InSuppID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppLastPurc([In] int InSuppID);
        [DispId(0x60050014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppLastPmt([In] int InSuppID);
        /// <summary>
        /// Keyed by a payment id instead of a supplier id.
        /// </summary>
        [DispId(0x60050015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenUnappliedPayment([In] int InPmtId);
        [DispId(0x60050016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppExpectedPurcOrd([In] int InSuppID);
        /// <summary>
        /// Returns a plain BSTR rather than a recordset. IgnoredFields defaults to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050017)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAgingSuppFieldsList([In, MarshalAs(UnmanagedType.BStr)] string IgnoredFields = "");
        [DispId(0x60050018), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAgingCurrencyFieldsList();
        /// <summary>
        /// Mixes the attribute style and the "=" style of defaults. Omitting everything passes
        /// InSuppID 0, ExProjId 0, ExSegmentId 0, an empty GroupByClause and the constant DateTo.
        /// </summary>
        [DispId(0x60050019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppCostByProject([Optional, DefaultParameterValue(0), In] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [In] int ExProjId = 0, [In] int ExSegmentId = 0, [MarshalAs(UnmanagedType.BStr), In] string GroupByClause = "");
        [DispId(0x6005001a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHoldbackBalance([Optional, In, DefaultParameterValue(0)] int InSuppID, [Optional, DateTimeConstant(599264352000000000L), In] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// ExProjId is an In/Out ref int defaulting to 0, so the server can overwrite the caller's
        /// variable with a new value.
        /// </summary>
        [DispId(0x6005001b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHoldBackHistoryList([In] int ExSuppId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [Out, Optional, DefaultParameterValue(0), In] ref int ExProjId);
        /// <summary>
        /// DateFrom is required, while ExProjId defaults to 0.
        /// </summary>
        [DispId(0x6005001c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenSuppHoldBackPreviousBalanceInfo([In] int ExSuppId, [In] DateTime DateFrom, [In] int ExProjId = 0);
    }

    /// <summary>
    /// FCanCreate marks this coclass as creatable in its type library. None of its four methods
    /// returns a value, so any outcome is observable only through ref parameters or server-side
    /// effects.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("6E1F1383-E6DE-462B-AA80-F17C0E2A91B3")]
    public class CTaxHelperClass : _CTaxHelper, CTaxHelper
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        public virtual extern void SetupTaxes([In] RalleRix.DynaCountries Country);
        [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetupHoldbackTaxes();
        /// <summary>
        /// MarshalAs Currency converts TaxRate to the COM CURRENCY type, a 64-bit integer scaled by
        /// 10000. A rate with more than four decimal places therefore cannot be carried exactly.
        /// TaxesIncluded is passed by ref In/Out, so the server can change the caller's flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050007)]
        public virtual extern void SetupOutsideCanadaTaxes([In, MarshalAs(UnmanagedType.Currency)] decimal TaxRate, [In, MarshalAs(UnmanagedType.BStr)] string TaxCodeId, [In, Out, Optional, DefaultParameterValue(false)] ref bool TaxesIncluded);
        /// <summary>
        /// TaxCodeId is marshalled as a SAFEARRAY of VARIANTs in both directions, so the caller's
        /// array reference may be replaced on return. Elements must be values that can be converted
        /// to VARIANT.
        /// </summary>
        [DispId(0x6005000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CreateTaxGroup([In, MarshalAs(UnmanagedType.BStr)] string TaxGroupId, [In] bool MakeDefault, [In] bool TaxesIncluded, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT), In, Out] ref object[] TaxCodeId);
    }

    /// <summary>
    /// Creatable coclass whose only method, GetDueDate, takes a term id and a transaction date and
    /// returns the DateTime computed by the server.
    /// </summary>
    [Guid("1F3B9B1B-09C5-4C8D-AE1F-101100B47CD1"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CTermHelperClass : _CTermHelper, CTermHelper
    {
        // Methods
        [DispId(0x60050002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DateTime GetDueDate([In] int ExTermId, [In] DateTime TransactionDate);
    }

    /// <summary>
    /// Creatable coclass for recurring-transaction data. Its getters take
    /// RecurringTransactionTypeEnum, while its two update methods take the separate
    /// TransactionTypeEnum, so a value of one type cannot be passed to the other without a cast.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("D3BE4AB2-4E11-4A56-AEA3-C3F0EEF480A4"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CTrxRecHelperClass : _CTrxRecHelper, CTrxRecHelper
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050002)]
        public virtual extern SyraLia.RecurringTransactionFrequencyEnum GetTrxRecFrequency([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        /// <summary>
        /// Returns only the last-run date. GetTrxRecInfo returns it together with the frequency and
        /// next run in one call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        public virtual extern DateTime GetTrxRecLastRun([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DateTime GetTrxRecNextRun([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        /// <summary>
        /// The bool result is separate from the three In/Out refs, which the server may fill.
        /// Callers must still supply variables for Frequency, LastRun and NextRun when they want
        /// those values back.
        /// </summary>
        [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetTrxRecInfo([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId, [Out, Optional, In] ref SyraLia.RecurringTransactionFrequencyEnum Frequency, [Optional, In, Out] ref DateTime LastRun, [Optional, In, Out] ref DateTime NextRun);
        /// <summary>
        /// Works from a reference date and a frequency alone, with no transaction id, so the result
        /// depends only on those two arguments as the server interprets them.
        /// </summary>
        [DispId(0x60050006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DateTime GetNextDate([In] DateTime ReferenceDate, [In] SyraLia.RecurringTransactionFrequencyEnum Frequency);
        /// <summary>
        /// The return is marshalled as a VARIANT (UnmanagedType.Struct), so callers receive an
        /// object whose runtime type depends on what the server places in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050007)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object UpdateRecurringTransactionDates([In] SyraLia.TransactionTypeEnum TransactionType, [In] int ExTrxId, [In] DateTime LastRun, [In] DateTime NextRun);
        /// <summary>
        /// Like UpdateRecurringTransactionDates, this returns a VARIANT-backed object rather than a
        /// typed result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050008)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object UpdateTransactionOnHold([In] SyraLia.TransactionTypeEnum TransactionType, [In] int ExTrxId);
    }

    /// <summary>
    /// Values start at 1 and there is no member for 0, so default(ProjectHistoryTypeEnum) matches
    /// no named value.
    /// </summary>
    [Guid("0A37DBA2-2E51-4122-B944-111F3193B07A")]
    public enum ProjectHistoryTypeEnum
    {
        phtSales = 1,
        phtPurchases = 2
    }

    /// <summary>
    /// As with the enum above, there is no zero member, so an uninitialised field of this type
    /// holds an unnamed value.
    /// </summary>
    [Guid("5EC4C57E-E709-41FC-9948-0AB9BE655CDE")]
    public enum ReferenceDateType
    {
        rdtOnCheck = 1,
        rdtEndPeriod = 2
    }

    /// <summary>
    /// Three members numbered 1 to 3, again with no zero member.
    /// </summary>
    [Guid("3A3DC195-EDC7-4E5A-94B7-0E885A2C3BD6")]
    public enum TaxInfo
    {
        tiExpAcct = 1,
        tiID = 2,
        tiRate = 3
    }

    /// <summary>
    /// FDual means the interface is reachable both through its vtable and through IDispatch. For a
    /// ComImport interface the CLR calls members by vtable slot in declaration order, so
    /// reordering, inserting or removing members here breaks calls even when the DispIds are
    /// unchanged.
    /// </summary>
    [Guid("A8819872-C0E0-4703-AA2F-D568730E901D"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), ComImport]
    public interface _CBarCodeHelper
    {
        // Methods
        [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearBarCode([In] bool blnClearProperties = false, [In] enuBarCodeProperty PropertyToClear = enuBarCodeProperty.bcpAll);
        /// <summary>
        /// Defaults to clearing the bcpAll property selection when no argument is given.
        /// </summary>
        [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ClearProperties([In] enuBarCodeProperty PropertyToClear = enuBarCodeProperty.bcpAll);
        /// <summary>
        /// The answer comes back as a VARIANT-backed object, not a bool, so callers must convert it
        /// themselves.
        /// </summary>
        [DispId(0x60050006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object IsPropertyDefined([In] enuBarCodeProperty BarCodeProperty);
    }

    /// <summary>
    /// A dual interface with a single member. It takes a country name as a BSTR and returns an int
    /// chosen by the server.
    /// </summary>
    [Guid("ABEB2DC2-2950-4319-BBF1-9356BA2BAC07"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), ComImport]
    public interface _CCountryHelper
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050001)]
        int CreateCountry([In, MarshalAs(UnmanagedType.BStr)] string CountryName);
    }
}
