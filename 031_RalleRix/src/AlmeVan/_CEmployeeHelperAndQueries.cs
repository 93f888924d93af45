/*
 * Declares two COM-imported interfaces that let managed code call a COM payroll component. One
 * returns computed employee figures: taxable earnings, cumulatives, sick and vacation values,
 * province names, counts and yes/no checks. The other opens recordsets. No managed code implements
 * either interface: every member is marked InternalCall, and the runtime forwards each call to the
 * COM object bound to the interface GUID, so all behaviour lives in that component. Money crosses
 * as COM CURRENCY, text as BSTR and dates as OLE Automation DATE. Several parameters are ref
 * in/out, so the component may write values back into the caller's variables.
 */
namespace AlmeVan {
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this GUID binds _CEmployeeHelper to the component's interface ID; if the GUID
    /// does not match, casting the COM object to this type fails with InvalidCastException. The
    /// interface is not marked IDispatch-only, so early-bound calls go through the vtable in
    /// declaration order, and reordering, inserting or removing members here makes calls land on
    /// the wrong COM method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("BE4B1DE6-0AFE-40B9-8211-65AE75AB2766")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _CEmployeeHelper {
        
        /// <summary>
        /// The Currency return is a 64-bit integer scaled by 10,000, so results carry at most four
        /// decimal places; EIRate is marshalled the same way, so a value such as 0.123456m is
        /// rounded to four places and one beyond about ±922 trillion fails with OverflowException.
        /// TaxTable and ChqIdToExclude are Optional with no default value, so a C# caller that
        /// leaves them out passes 0 for each. ExCurrencyId, SuppRefPeriod and EIRate fall back to
        /// 0, rdtOnCheck and -1m, and the component alone decides what those values mean.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetTaxableEarningsFederalRange(
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateTo, 
                        [System.Runtime.InteropServices.InAttribute()] bool SubstractDeductionsFromEarnings, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] SyraLia.ProvinceCodeEnum TaxTable, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int ChqIdToExclude, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExCurrencyId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(ReferenceDateType.rdtOnCheck)] ReferenceDateType SuppRefPeriod, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal EIRate = -1m);
        
        /// <summary>
        /// This overload identifies the pay by InTrxPayId instead of a DateFrom/DateTo range, and
        /// it has no SuppRefPeriod or EIRate parameters. A caller omitting TaxTable, ChqIdToExclude
        /// or ExCurrencyId passes 0 for each, the same as in GetTaxableEarningsFederalRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetTaxableEarningsFederal(
                        [System.Runtime.InteropServices.InAttribute()] int InTrxPayId, 
                        [System.Runtime.InteropServices.InAttribute()] bool SubstractDeductionsFromEarnings, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] SyraLia.ProvinceCodeEnum TaxTable, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int ChqIdToExclude, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExCurrencyId);
        
        /// <summary>
        /// Unlike the federal range call, this takes no TaxTable, exclusion cheque, reference
        /// period or EIRate. Only ExCurrencyId is optional, and it defaults to 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetTaxableEarningsProvincialRange(
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateTo, 
                        [System.Runtime.InteropServices.InAttribute()] bool SubstractDeductionsFromEarnings, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExCurrencyId);
        
        /// <summary>
        /// This is the per-transaction counterpart of GetTaxableEarningsProvincialRange, keyed by
        /// InTrxPayId. Omitting ExCurrencyId passes 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetTaxableEarningsProvincial(
                        [System.Runtime.InteropServices.InAttribute()] int InTrxPayId, 
                        [System.Runtime.InteropServices.InAttribute()] bool SubstractDeductionsFromEarnings, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExCurrencyId);
        
        /// <summary>
        /// Every parameter except lngCurntEmplId is ref with In and Out, so the component receives
        /// the caller's values and may overwrite them; strFieldName, strTableName, both dates and
        /// TaxType should be read again after the call. Arguments must be variables, not literals.
        /// TaxType is an object marshalled as a VARIANT, so the value returned in it may have a
        /// different runtime type from the one passed in. The two trailing ids default to 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetCumRes(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string strFieldName, 
                        [System.Runtime.InteropServices.InAttribute()] int lngCurntEmplId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.DateTime dteBegDate, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.DateTime dteEndDate, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string strTableName, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object TaxType, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] ref int lngInTrxPayId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] ref int lngExCSSTClassUnitId);
        
        /// <summary>
        /// Unlike the Currency members, this returns a single-precision float, so fractional hours
        /// are approximate. CumDate is in/out, so the component can replace the caller's date.
        /// InTrxPayId is Optional with no default value, so omitting it in C# passes 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        float GetAvailableSickHours(
                        [System.Runtime.InteropServices.InAttribute()] int InEmplId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.DateTime CumDate, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int InTrxPayId);
        
        /// <summary>
        /// The argument order here is the date first and then the employee id, the reverse of the
        /// sibling methods that take the id first.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetCumulAt30April(
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime LastYearVac, 
                        [System.Runtime.InteropServices.InAttribute()] int EmplId);
        
        /// <summary>
        /// SessionDate is ref in/out, so the caller's variable may hold a different date after the
        /// call. AvailAmntDate is required and passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetVacAmnt(
                        [System.Runtime.InteropServices.InAttribute()] int EmplId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.DateTime SessionDate, 
                        [System.Runtime.InteropServices.InAttribute()] AvailAmntDateEnum AvailAmntDate);
        
        /// <summary>
        /// The DateTime result comes back as an OLE Automation DATE, a double counting days from 30
        /// December 1899, so only dates that type can represent arrive intact. CumDate is ref
        /// in/out, like the argument of the same name in GetAvailableSickHours.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        System.DateTime GetSickStartDate(
                        [System.Runtime.InteropServices.InAttribute()] int InEmplId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.DateTime CumDate);
        
        /// <summary>
        /// ProvinceCode is the enum from the SyraLia library; the name comes back as a BSTR
        /// marshalled to a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetProvinceDescription(
                        [System.Runtime.InteropServices.InAttribute()] SyraLia.ProvinceCodeEnum ProvinceCode);
        
        /// <summary>
        /// It takes the same province enum as GetProvinceDescription and returns a BSTR converted
        /// to a managed string. A null BSTR from the component arrives as null, so callers should
        /// check before using string members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetProvinceShortCode(
                        [System.Runtime.InteropServices.InAttribute()] SyraLia.ProvinceCodeEnum ProvinceCode);
        
        /// <summary>
        /// The employee id comes first, then the DateFrom/DateTo range. The total returns as
        /// CURRENCY with the four-decimal limit described for the earnings methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetGrossIncome(
                        [System.Runtime.InteropServices.InAttribute()] int InEmplId, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateTo);
        
        /// <summary>
        /// The int result is a 32-bit COM long. The parameters follow the same employee-then-range
        /// order as GetGrossIncome.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int CalculateSickHourPayNumber(
                        [System.Runtime.InteropServices.InAttribute()] int InEmplId, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateTo);
        
        /// <summary>
        /// RefDateType is required here, while the federal range method makes its reference period
        /// optional with a default of rdtOnCheck. ExCurrencyId and EIRate default to 0 and -1m,
        /// matching GetTaxableEarningsFederalRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int RetrieveRemittanceEmployeeCount(
                        [System.Runtime.InteropServices.InAttribute()] ReferenceDateType RefDateType, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateFrom, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime DateTo, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ExCurrencyId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal EIRate = -1m);
        
        /// <summary>
        /// InSuppID crosses as a BSTR; a null managed string is passed as a null BSTR rather than
        /// as an empty one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ReferenceDateType GetReferenceDateType(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InSuppID);
        
        /// <summary>
        /// With COM interop, a bool return is marshalled by default as VARIANT_BOOL, where any
        /// nonzero value becomes true in managed code. The method takes no arguments, so whatever
        /// it resets is chosen inside the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ResetEmplPayCodeSegments();
        
        /// <summary>
        /// EmplIds is a single BSTR, Optional with a default of "", so calling it with no argument
        /// passes that default; how the component reads the string is not visible from this
        /// signature. The bool result is VARIANT_BOOL, as in ResetEmplPayCodeSegments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ResetEmplTimeBillingRelation(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string EmplIds);
        
        /// <summary>
        /// The employee id is passed by value as a 32-bit int, and the answer comes back as a
        /// VARIANT_BOOL mapped to a managed bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool EmplHasLinkedTransactions(
                        [System.Runtime.InteropServices.InAttribute()] int ExEmplID);
        
        /// <summary>
        /// Year is a 16-bit short, so an int year needs an explicit cast; unchecked casts of values
        /// outside -32768 to 32767 wrap silently.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsInactiveEmployeesHasPay(
                        [System.Runtime.InteropServices.InAttribute()] short Year);
        
        /// <summary>
        /// TaxType here is a plain int passed by value, whereas in GetCumRes it is a VARIANT passed
        /// by reference, so the two parameters should not be assumed to take the same values. The
        /// start and end dates cross as OLE Automation DATE.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        decimal GetTaxTypeCuml(
                        [System.Runtime.InteropServices.InAttribute()] int TaxType, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime StartDate, 
                        [System.Runtime.InteropServices.InAttribute()] System.DateTime EndDate);
    }

    /// <summary>
    /// COM import of the employee query interface. Every method returns a live SysaFen
    /// recordset interface, which the caller owns and has to close and release.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E1100496-CC6E-485D-BF04-0734B8F19907")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _CEmployeeQueries {
        
        /// <summary>
        /// The component returns an interface pointer, which the runtime wraps in a runtime
        /// callable wrapper typed as SysaFen.CRecordset. The underlying COM object is released only
        /// when that wrapper is released through Marshal.ReleaseComObject or collected by the
        /// garbage collector.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenEIRateUsed();
        
        /// <summary>
        /// EmployeeId is a string here, whereas the helper interface identifies employees by int.
        /// OrderBy and FilterVacancyPay default to "" and false. OtherMoniesCriterias is ref in/out
        /// with a default of "", so a caller that passes a variable may find text written back into
        /// it by the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenROETotalPay(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string EmployeeId, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrderBy, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool FilterVacancyPay, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string OtherMoniesCriterias);
        
        /// <summary>
        /// EmplInfos is a LormeVio property bag passed as a COM interface. Criterias and
        /// CriteriasParams go together, the collection carrying the values that the criteria string
        /// refers to. OrderBy and CustomSelect are optional text that shape the query.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        SysaFen.CRecordset OpenEmplCumulDetailsT4(
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.CProperties EmplInfos, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Criterias, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection CriteriasParams, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OrderBy, 
                        [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CustomSelect);
    }
}
