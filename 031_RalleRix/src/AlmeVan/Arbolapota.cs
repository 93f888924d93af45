/*
 * Declares managed wrappers for two COM classes: one for employee payroll calculations and
 * lookups, and one that opens employee query recordsets. No method has a body. Each is extern, so
 * every call goes through COM interop to the registered component, and the runtime converts
 * arguments as the MarshalAs attributes direct. No call order or shared state is visible here; any
 * such rules belong to the component.
 */
using System.Runtime.InteropServices;
using SyraLia;
using LormeVio;
using VBA;
using System;

namespace AlmeVan
{
    /// <summary>
    /// ComImport with the Guid makes creating this class activate the COM object with that CLSID
    /// instead of building a managed object. ClassInterface None generates no class interface, so
    /// COM sees only the members of the two implemented interfaces.
    /// </summary>
    [
        ComImport,
        Guid("F8EB1A89-94EF-4AD1-A90D-ECDFF17981CF"),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ClassInterface(ClassInterfaceType.None)
    ]
    public class CEmployeeHelperClass : _CEmployeeHelper, CEmployeeHelper
    {
        /// <summary>
        /// DispId fixes the dispatch identifier for each member. Currency marshaling sends a
        /// decimal as a COM CURRENCY, a 64-bit integer scaled by 10,000, so at most four decimal
        /// places survive. If EIRate is omitted, minus one is passed.
        /// </summary>
        [DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxableEarningsFederalRange([
            In] DateTime DateFrom, 
            [In] DateTime DateTo, 
            [In] bool SubstractDeductionsFromEarnings, 
            [In, Optional] ProvinceCodeEnum TaxTable, 
            [In, Optional] int ChqIdToExclude, 
            [In] int ExCurrencyId = 0, 
            [In] ReferenceDateType SuppRefPeriod = ReferenceDateType.rdtOnCheck, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal EIRate = -1m);
        [DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxableEarningsFederal([In] int InTrxPayId, [In] bool SubstractDeductionsFromEarnings, [In, Optional] ProvinceCodeEnum TaxTable, [In, Optional] int ChqIdToExclude, [In] int ExCurrencyId = 0);
        [DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxableEarningsProvincialRange([In] DateTime DateFrom, [In] DateTime DateTo, [In] bool SubstractDeductionsFromEarnings, [In] int ExCurrencyId = 0);
        [DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxableEarningsProvincial([In] int InTrxPayId, [In] bool SubstractDeductionsFromEarnings, [In] int ExCurrencyId = 0);
        /// <summary>
        /// Every parameter except the employee id is passed by reference in both directions, so the
        /// component may overwrite the caller's strings, dates and TaxType. TaxType travels as a
        /// VARIANT, so it can hold any automation type. The last two arguments default to zero.
        /// </summary>
        [DispId(0x6003000b)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetCumRes([In, Out, MarshalAs(UnmanagedType.BStr)] ref string strFieldName, [In] int lngCurntEmplId, [In, Out] ref DateTime dteBegDate, [In, Out] ref DateTime dteEndDate, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string strTableName, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object TaxType, [In, Out, Optional, DefaultParameterValue(0)] ref int lngInTrxPayId, [In, Out, Optional, DefaultParameterValue(0)] ref int lngExCSSTClassUnitId);
        /// <summary>
        /// The result is a single-precision float rather than a currency value. The component may
        /// rewrite CumDate in the caller's variable.
        /// </summary>
        [DispId(0x6003000c)]
        public virtual extern float GetAvailableSickHours([In] int InEmplId, [In, Out] ref DateTime CumDate, [In, Optional] int InTrxPayId);
        [DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetCumulAt30April([In] DateTime LastYearVac, [In] int EmplId);
        [DispId(0x6003000e)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetVacAmnt([In] int EmplId, [In, Out] ref DateTime SessionDate, [In] AvailAmntDateEnum AvailAmntDate);
        /// <summary>
        /// CumDate is passed by reference, so the date the caller passes in may come back changed.
        /// </summary>
        [DispId(0x6003000f)]
        public virtual extern DateTime GetSickStartDate([In] int InEmplId, [In, Out] ref DateTime CumDate);
        [DispId(0x60030010)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProvinceDescription([In] ProvinceCodeEnum ProvinceCode);
        [DispId(0x60030011)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProvinceShortCode([In] ProvinceCodeEnum ProvinceCode);
        [DispId(0x60030012)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetGrossIncome([In] int InEmplId, [In] DateTime DateFrom, [In] DateTime DateTo);
        [DispId(0x60030013)]
        public virtual extern int CalculateSickHourPayNumber([In] int InEmplId, [In] DateTime DateFrom, [In] DateTime DateTo);
        [DispId(0x60030014)]
        public virtual extern int RetrieveRemittanceEmployeeCount([In] ReferenceDateType RefDateType, [In] DateTime DateFrom, [In] DateTime DateTo, [In] int ExCurrencyId = 0, [In, MarshalAs(UnmanagedType.Currency)] decimal EIRate = -1m);
        /// <summary>
        /// The supplier id is marshaled as a BSTR. The component decides the returned enum value.
        /// </summary>
        [DispId(0x60030015)]
        public virtual extern ReferenceDateType GetReferenceDateType([In, MarshalAs(UnmanagedType.BStr)] string InSuppID);
        [DispId(0x60030016)]
        public virtual extern bool ResetEmplPayCodeSegments();
        /// <summary>
        /// When EmplIds is omitted, an empty BSTR is sent.
        /// </summary>
        [DispId(0x60030017)]
        public virtual extern bool ResetEmplTimeBillingRelation([In, MarshalAs(UnmanagedType.BStr)] string EmplIds = "");
        [DispId(0x60030018)]
        public virtual extern bool EmplHasLinkedTransactions([In] int ExEmplID);
        [DispId(0x60030019)]
        public virtual extern bool IsInactiveEmployeesHasPay([In] short Year);
        [DispId(0x6003001a)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public virtual extern decimal GetTaxTypeCuml([In] int TaxType, [In] DateTime StartDate, [In] DateTime EndDate);
    }

    /// <summary>
    /// Uses the same COM import pattern as the helper class, bound to its own CLSID.
    /// </summary>
    [ComImport, Guid("E8174D28-EA1D-4D6E-A619-7EAEE9E20CAE"), ClassInterface(ClassInterfaceType.None)]
    public class CEmployeeQueriesClass : _CEmployeeQueries, CEmployeeQueries
    {
        /// <summary>
        /// Recordsets come back as COM interface pointers, so the caller holds a runtime-callable
        /// wrapper around the component's object.
        /// </summary>
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenEIRateUsed();
        /// <summary>
        /// OtherMoniesCriterias is in and out, so the component can write criteria back into the
        /// caller's string. OrderBy defaults to empty and FilterVacancyPay to false.
        /// </summary>
        [DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenROETotalPay([In, MarshalAs(UnmanagedType.BStr)] string EmployeeId, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string OrderBy, [In, Optional, DefaultParameterValue(false)] bool FilterVacancyPay, [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string OtherMoniesCriterias);
        /// <summary>
        /// EmplInfos and CriteriasParams are passed as COM interface pointers. The params are a VBA
        /// Collection, which lets the component read values matching the Criterias text.
        /// </summary>
        [DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenEmplCumulDetailsT4([In, MarshalAs(UnmanagedType.Interface)] CProperties EmplInfos, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, MarshalAs(UnmanagedType.Interface)] Collection CriteriasParams, [In, Optional, MarshalAs(UnmanagedType.BStr)] string OrderBy, [In, Optional, MarshalAs(UnmanagedType.BStr)] string CustomSelect);
    }
}
