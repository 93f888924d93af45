/*
 * A managed wrapper for a COM class. Creating an instance creates the COM object whose class id is
 * the Guid, and every member is extern, so each call runs inside that component, matched to it by
 * its DispId. The members read and write company parameters and counters, answer fiscal-year and
 * fiscal-period date questions, prepare trial and demo databases, list provinces and report
 * inventory-update state. Strings cross as BSTRs and objects as COM interfaces. Parameters marked
 * ref are in/out, so the component can overwrite the caller's variables.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ValraTro
{
    /// <summary>
    /// ComImport means no member bodies live in this assembly. ClassInterfaceType.None means no
    /// class interface is generated, so calls go through the _CCompany and CCompany interfaces it
    /// implements.
    /// </summary>
    [ComImport]
    [Guid("14D189DF-AE6B-4482-8BD4-776AC7EC9136")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CCompanyClass : _CCompany, CCompany
    {
        // Methods
        [DispId(0x60030012)]
        public virtual extern void ClearCachedDefaultWarehouseID();

        /// <summary>
        /// A get_ accessor exposed as a plain method, so it can take the optional Connection
        /// argument.
        /// </summary>
        [DispId(0x68030004)]
        public virtual extern bool get_IsDemoDb([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

        [DispId(0x60030013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CFeatureHelper FeatureHelper();

        /// <summary>
        /// Both dates are in/out refs, so callers must pass variables, and the component may
        /// replace the values passed in.
        /// </summary>
        [DispId(0x60030020)]
        public virtual extern bool GetFirstOpenedFiscalYearDates([In, Out] ref DateTime StartDate, [In, Out] ref DateTime EndDate);
        [DispId(0x60030021)]
        public virtual extern DateTime GetFirstOpenedFiscalPeriodBegDate();


        /// <summary>
        /// TypeOfCounter, InGLAcctId and Success are optional refs. If one is omitted in a COM
        /// call, C# passes a temporary, and anything the component writes to it is lost. To read
        /// Success back, pass your own variable.
        /// </summary>
        [DispId(0x60030014)]
        public virtual extern int GetCounter([MarshalAs(UnmanagedType.BStr), In] string CounterName, [In] bool AutoIncrement, [In, Out, Optional, DefaultParameterValue(enumTypeOfCounter.tocDefault)] ref enumTypeOfCounter TypeOfCounter, [In, Out, Optional, DefaultParameterValue(0)] ref int InGLAcctId, [In, Out, Optional] ref bool Success);

        /// <summary>
        /// Value is a string here while GetCounter returns an int, so any conversion happens inside
        /// the component.
        /// </summary>
        [DispId(0x60030015)]
        public virtual extern bool SetCounter([MarshalAs(UnmanagedType.BStr), In] string CounterName, [MarshalAs(UnmanagedType.BStr), In] string Value, [Optional, DefaultParameterValue(enumTypeOfCounter.tocDefault), In, Out] ref enumTypeOfCounter TypeOfCounter, [In, Optional, DefaultParameterValue(0), Out] ref int InGLAcctId);

        /// <summary>
        /// UseCache is an ordinary C# default of true. Callers must pass false explicitly to
        /// request the other behaviour.
        /// </summary>
        [DispId(0x60030016)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetParam([MarshalAs(UnmanagedType.BStr), In] string ParamName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string DefaultValue, [Optional, In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection, [In] bool UseCache = true);
        /// <summary>
        /// IDispatchConstant marks the omitted CustomConnection default as a dispatch-typed
        /// constant rather than a plain null.
        /// </summary>
        [DispId(0x60030017)]
        public virtual extern bool SetParam([MarshalAs(UnmanagedType.BStr), In] string ParamName, [MarshalAs(UnmanagedType.BStr), In] string Value, [Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface), In] SysaFen.CConnection CustomConnection);
        [DispId(0x60030018)]
        public virtual extern bool RemoveParam([MarshalAs(UnmanagedType.BStr), In] string ParamName);

        /// <summary>
        /// The integer counterpart of GetParam: the fallback defaults to 0 and the connection is
        /// optional.
        /// </summary>
        [DispId(0x60030019)]
        public virtual extern int GetGLAccountParam([MarshalAs(UnmanagedType.BStr), In] string ParamName, [In, Optional, DefaultParameterValue(0)] int DefaultValue, [Optional, In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection);
        /// <summary>
        /// Unlike SetParam, this setter takes no connection argument.
        /// </summary>
        [DispId(0x6003001a)]
        public virtual extern bool SetGLAccountParam([MarshalAs(UnmanagedType.BStr), In] string ParamName, [In] int Value);
        /// <summary>
        /// DisplayReport defaults to true through a plain C# default.
        /// </summary>
        [DispId(0x6003001b)]
        public virtual extern void UpdateItemAdjustGLParamStatus([In] bool Value, [In] bool DisplayReport = true);

        /// <summary>
        /// The prefix is passed by ref as a BSTR, so the caller's string may be different after the
        /// call.
        /// </summary>
        [DispId(0x6003001c)]
        public virtual extern void UpdateItemUPCCodes([In, Out, MarshalAs(UnmanagedType.BStr)] ref string strNewCiePrefix);

        [DispId(0x6003001d)]
        public virtual extern void ClearCurrencyInfo();

        // Properties
        [DispId(0x68030006)]
        [return: MarshalAs(UnmanagedType.VariantBool)] public virtual extern bool get_DelayedCounterFetchOverride();
        /// <summary>
        /// The setter shares DispId 0x68030006 with the getter, forming a COM get/put property
        /// pair. C# sees it as a method, so callers write set_DelayedCounterFetchOverride(ref
        /// value) with a bool variable.
        /// </summary>
        [DispId(0x68030006)] public virtual extern void set_DelayedCounterFetchOverride([MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool p0);

        [DispId(0x6003001e)]
        public virtual extern bool FiscalYearIsClosed([MarshalAs(UnmanagedType.BStr), In] string FiscalYearId);

        /// <summary>
        /// The default for CurrentDate comes from DateTimeConstant, a fixed compile-time tick value
        /// rather than the current time. Omitting it always sends the same constant.
        /// </summary>
        [DispId(0x6003001f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFiscalYear([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);

        /// <summary>
        /// Uses the same fixed DateTimeConstant default as the other date-only fiscal lookups.
        /// </summary>
        [DispId(0x60030022)]
        public virtual extern DateTime GetFiscalYearStartDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        [DispId(0x60030023)]
        public virtual extern DateTime GetFiscalYearEndDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        [DispId(0x60030024)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFirstMonth([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        /// <summary>
        /// Takes the year as a string identifier, like GetFiscalYear returns.
        /// </summary>
        [DispId(0x60030025)]
        public virtual extern int GetFiscalYearPeriodCount([MarshalAs(UnmanagedType.BStr), In] string Year);
        [DispId(0x60030026)]
        public virtual extern void ClearFiscalYearCache();
        /// <summary>
        /// Unlike FiscalYearExist, this declaration lists Optional before In, but the marshalling
        /// is the same.
        /// </summary>
        [DispId(0x60030027)]
        public virtual extern bool HasFiscalYear([DateTimeConstant(599264352000000000L), Optional, In] DateTime CurrentDate);
        /// <summary>
        /// NextFiscalYear is an in/out BSTR ref, so the caller's string receives whatever the
        /// component writes.
        /// </summary>
        [DispId(0x60030028)]
        public virtual extern bool HasNextFiscalYear([MarshalAs(UnmanagedType.BStr), In] string CurrentFiscalYear, [MarshalAs(UnmanagedType.BStr), In, Out] ref string NextFiscalYear);
        /// <summary>
        /// Both parameters are optional refs, CurrentDate included, unlike the by-value date
        /// arguments elsewhere.
        /// </summary>
        [DispId(0x60030029)]
        public virtual extern bool HasPreviousFiscalYear([MarshalAs(UnmanagedType.BStr), In, Out, Optional, DefaultParameterValue("")] ref string PreviousFiscalYear, [In, Optional, DateTimeConstant(599264352000000000L), Out] ref DateTime CurrentDate);
        /// <summary>
        /// BegDate and EndDate are passed by ref as a pair, and the bool return is separate from
        /// the values written back.
        /// </summary>
        [DispId(0x6003002a)]
        public virtual extern bool GetFiscalPeriodLastYear([In, Out] ref DateTime BegDate, [In, Out] ref DateTime EndDate);
        [DispId(0x6003002b)]
        public virtual extern DateTime GetNextFiscalYearStartDate([DateTimeConstant(599264352000000000L), Optional, In] DateTime CurrentDate);
        [DispId(0x6003002c)]
        public virtual extern DateTime GetNextFiscalYearEndDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        /// <summary>
        /// Returns a CPeriods COM interface, marshalled as an interface pointer.
        /// </summary>
        [DispId(0x6003002d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CPeriods GetFiscalYearPeriods([MarshalAs(UnmanagedType.BStr), In] string FiscalYearId);
        [DispId(0x6003002e)]
        public virtual extern DateTime GetPreviousFiscalYearStartDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        [DispId(0x6003002f)]
        public virtual extern DateTime GetPreviousFiscalYearEndDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        [DispId(0x60030030)]
        public virtual extern DateTime GetFiscalPeriodStartDate([DateTimeConstant(599264352000000000L), Optional, In] DateTime CurrentDate);
        [DispId(0x60030031)]
        public virtual extern DateTime GetFiscalPeriodEndDate([Optional, In, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
        /// <summary>
        /// Returns a single CPeriod interface rather than a date.
        /// </summary>
        [DispId(0x60030032)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CPeriod GetPreviousFiscalPeriod([DateTimeConstant(599264352000000000L), Optional, In] DateTime CurrentDate);
        [DispId(0x60030033)]
        public virtual extern DateTime GetPreviousFiscalPeriodStartDate([DateTimeConstant(599264352000000000L), In, Optional] DateTime CurrentDate);
        [DispId(0x60030034)]
        public virtual extern DateTime GetPreviousFiscalPeriodEndDate([Optional, DateTimeConstant(599264352000000000L), In] DateTime CurrentDate);
        /// <summary>
        /// Takes the year as a string identifier, with no connection or confirmation argument.
        /// </summary>
        [DispId(0x60030035)]
        public virtual extern void DeleteFiscalYearBudgets([MarshalAs(UnmanagedType.BStr), In] string Year);
        /// <summary>
        /// Both dates are required here, with no constant defaults.
        /// </summary>
        [DispId(0x60030036)]
        public virtual extern bool IncludeAllFiscalYears([In] DateTime Date1, [In] DateTime Date2);
        [DispId(0x60030037)]
        public virtual extern void InitCompanyInfo();

        /// <summary>
        /// The defaults are phone info true, country false, RBQ/CCQ true. Culture is an optional
        /// LormeVio.ICulture interface.
        /// </summary>
        [DispId(0x68030001)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CieFormattedAddress([In, Optional, DefaultParameterValue(true)] bool IncludePhoneInfo, [In, Optional, DefaultParameterValue(false)] bool IncludeCountry, [In, Optional, DefaultParameterValue(true)] bool IncludeRBQAndCCQ, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

        /// <summary>
        /// Takes no arguments and returns a plain int count.
        /// </summary>
        [DispId(0x6003003a)]
        public virtual extern int FiscalYearCount();
        [DispId(0x6003003b)]
        public virtual extern bool FiscalYearExist([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
        /// <summary>
        /// Returns a DateTime by value, with the shared fixed date constant as the default input.
        /// </summary>
        [DispId(0x6003003d)]
        public virtual extern DateTime GetNextValidDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
        [DispId(0x60030041)]
        public virtual extern bool IsFiscalYearPurged([MarshalAs(UnmanagedType.BStr), In] string FiscalYearId);
        /// <summary>
        /// Returns a short. StartDate is Optional without DateTimeConstant, so C# passes
        /// default(DateTime) when it is omitted.
        /// </summary>
        [DispId(0x60030045)]
        public virtual extern short GetCurrentQuarter([Optional, In] DateTime StartDate);
        /// <summary>
        /// The country is passed by name as a string, and only a bool comes back.
        /// </summary>
        [DispId(0x60030046)]
        public virtual extern bool SetCompanyCountryFromName([MarshalAs(UnmanagedType.BStr), In] string CountryName);
        /// <summary>
        /// Connection is an optional in/out interface ref, so the component may hand back a
        /// connection through it. SpecializedEdition defaults to pseUnspecified and ForceEdition to
        /// false.
        /// </summary>
        [DispId(0x60030047)]
        public virtual extern bool PrepareTrial([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In, MarshalAs(UnmanagedType.Interface), Out, Optional, IDispatchConstant] ref SysaFen.CConnection Connection, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [In] SyraLia.PhoenixSpecializedEditionEnum SpecializedEdition = SyraLia.PhoenixSpecializedEditionEnum.pseUnspecified, [In] bool ForceEdition = false);
        /// <summary>
        /// Both parameters have plain C# defaults: ShowMessage true, CustomMessage empty.
        /// </summary>
        [DispId(0x60030048)]
        public virtual extern void PrepareTrialAppRestart([In] bool ShowMessage = true, [In, MarshalAs(UnmanagedType.BStr)] string CustomMessage = "");
        /// <summary>
        /// The default Edition is -1 cast to the enum, not a named member.
        /// </summary>
        [DispId(0x60030049)]
        public virtual extern bool PrepareTrialDB([Optional, DefaultParameterValue((SyraLia.PhoenixEditionOverrideEnum)(-1)), In] SyraLia.PhoenixEditionOverrideEnum Edition, [In, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface), Out] ref SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.Interface), In, Optional] LormeVio.IProgress Progress);
        /// <summary>
        /// Uses the same -1 edition default, with Silent false.
        /// </summary>
        [DispId(0x6003004a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTrialDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition = (SyraLia.PhoenixEditionOverrideEnum)(-1), [In] bool Silent = false);
        /// <summary>
        /// Defaults to Create true and Silent false, so an omitted Create argument still passes
        /// true.
        /// </summary>
        [DispId(0x6003004b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDemoDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition = (SyraLia.PhoenixEditionOverrideEnum)(-1), [In] bool Create = true, [In] bool Silent = false);
        /// <summary>
        /// The Connection parameter carries IDispatchConstant like SetParam's, and the count comes
        /// back as int.
        /// </summary>
        [DispId(0x6003004c)]
        public virtual extern int GetTransactionCount([IDispatchConstant, MarshalAs(UnmanagedType.Interface), Optional, In] SysaFen.CConnection Connection);
        [DispId(0x6003004d)]
        public virtual extern bool HasARegisteredKey();
        /// <summary>
        /// Returns a SyraLia.ProvinceCodeEnum value, which GetProvinceName accepts.
        /// </summary>
        [DispId(0x6003004f)]
        public virtual extern SyraLia.ProvinceCodeEnum GetCieProvinceCode();
        [DispId(0x60030050)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProvinceName([In] SyraLia.ProvinceCodeEnum ProvinceCode);
        /// <summary>
        /// ShowOutOfCanada defaults to true. The result is a LormeVio.CProperties interface.
        /// </summary>
        [DispId(0x60030051)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CProperties GetProvincesList([In] bool ShowOutOfCanada = true);
        [DispId(0x60030052)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CProperties GetProvincesCodesList([In] bool ShowOutOfCanada = true);
        /// <summary>
        /// Returns a SyraLia.GLAcctTypeChartEnum value with no arguments.
        /// </summary>
        [DispId(0x60030053)]
        public virtual extern SyraLia.GLAcctTypeChartEnum CieAccountTypeChart();
        /// <summary>
        /// Returns a BSTR, and IncludeInternal defaults to false.
        /// </summary>
        [DispId(0x60030054)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetInterPayCategoriesCriterias([In] bool IncludeInternal = false);
        [DispId(0x60030055)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetInterPayCodesCriterias([In] bool IncludeInternal = false);

        /// <summary>
        /// UnmanagedType.Struct on an object return marshals a VARIANT, so the managed result can
        /// be any boxed type or null.
        /// </summary>
        [DispId(0x60030057)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ClearInventoryUpdateLockParam();

        /// <summary>
        /// Tell if a user is processing actually an inventory update.
        /// </summary>
        /// <param name="UserName">The user who do the inventory update process.</param>
        [DispId(0x60030058)]
        public virtual extern bool IsProcessingInventoryUpdate([In, Optional, Out, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] ref string UserName);

        /// <summary>
        /// The enum return type is namespace-qualified because this method has the same name as
        /// SyraLia.InventoryCalcMethod.
        /// </summary>
        [DispId(0x60030059)]
        public virtual extern SyraLia.InventoryCalcMethod InventoryCalcMethod();
        /// <summary>
        /// A read-only property whose getter is marked InternalCall, with no DispId attribute, so
        /// the runtime supplies the call.
        /// </summary>
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only in the same way as Name, returning a DateTime.
        /// </summary>
        public virtual extern global::System.DateTime SessionDate { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only, returning the CCurrencyInfo interface type from this namespace.
        /// </summary>
        public virtual extern global::ValraTro.CCurrencyInfo CurrencyInfo { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
