/*
 * Declares the early-bound COM view of a company object; the runtime forwards each call through
 * COM interop to an external component, so no managed bodies exist here. Members cover named
 * counters and parameters, fiscal-year and fiscal-period date lookups, trial and demo database
 * preparation, province lists and inventory-update state, each bound to the dispatch identifier in
 * its attributes. Many optional arguments carry default constants that the runtime supplies when a
 * caller omits them. Ref arguments are marshaled both ways, so the component can write values back
 * into the caller's variables.
 */
namespace ValraTro
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with this Guid makes the runtime treat the interface as an existing COM interface.
	/// Members map to COM slots in declaration order, so inserting, removing or reordering any
	/// member shifts every later slot.
	/// </summary>
	[Guid("2FD0CC28-F69B-4988-8CEC-467FCBDC8BF8"), TypeLibType((short) 0x10d0), ComImport]
	public interface _CCompany
	{
		/// <summary>
		/// InternalCall means the runtime routes the call through COM interop instead of running a
		/// managed body.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030012)]
		void ClearCachedDefaultWarehouseID();
		/// <summary>
		/// The getter and setter share one DispId, so COM clients see a single property, and
		/// SpecialName marks both as accessors.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006), SpecialName]
		bool get_DelayedCounterFetchOverride();
		/// <summary>
		/// The new value is passed by reference with In and Out, so the caller's variable is sent
		/// and may be updated when the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006), SpecialName]
		void set_DelayedCounterFetchOverride([In][Out] ref bool p0);
		/// <summary>
		/// This getter takes an argument, so it is declared as a method instead of a C# property;
		/// the connection may be omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030004), SpecialName]
		bool get_IsDemoDb([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030013)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CFeatureHelper FeatureHelper();
		/// <summary>
		/// All three trailing arguments are optional ref values marshaled both ways: TypeOfCounter
		/// defaults to tocDefault and InGLAcctId to 0. C# lets COM callers omit ref arguments and
		/// passes temporaries, so GetCounter("X", true) compiles and any values written back are
		/// discarded.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
		int GetCounter([MarshalAs(UnmanagedType.BStr)] string CounterName, bool AutoIncrement, [In, Out, Optional, DefaultParameterValue(enumTypeOfCounter.tocDefault)] ref enumTypeOfCounter TypeOfCounter, [In, Out, Optional, DefaultParameterValue(0)] ref int InGLAcctId, [In, Out, Optional] ref bool Success);
		/// <summary>
		/// The value travels as a BSTR, and the same optional ref pair as GetCounter follows it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030015)]
		bool SetCounter([MarshalAs(UnmanagedType.BStr)] string CounterName, [MarshalAs(UnmanagedType.BStr)] string Value, [In, Out, Optional, DefaultParameterValue(enumTypeOfCounter.tocDefault)] ref enumTypeOfCounter TypeOfCounter, [In, Out, Optional, DefaultParameterValue(0)] ref int InGLAcctId);
		/// <summary>
		/// DefaultValue and CustomConnection are optional, and UseCache is true unless the caller
		/// passes false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030016)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetParam([MarshalAs(UnmanagedType.BStr)] string ParamName, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string DefaultValue, [In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection, [In] bool UseCache = true);
		/// <summary>
		/// IDispatchConstant marks the omitted connection as a dispatch constant, not a plain null
		/// interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030017)]
		bool SetParam([MarshalAs(UnmanagedType.BStr)] string ParamName, [MarshalAs(UnmanagedType.BStr)] string Value, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection CustomConnection);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030018)]
		bool RemoveParam([MarshalAs(UnmanagedType.BStr)] string ParamName);
		/// <summary>
		/// When the caller omits DefaultValue, the runtime passes 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030019)]
		int GetGLAccountParam([MarshalAs(UnmanagedType.BStr)] string ParamName, [In, Optional, DefaultParameterValue(0)] int DefaultValue, [In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001a)]
		bool SetGLAccountParam([MarshalAs(UnmanagedType.BStr)] string ParamName, int Value);
		/// <summary>
		/// DisplayReport is true unless the caller passes false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001b)]
		void UpdateItemAdjustGLParamStatus(bool Value, [In] bool DisplayReport = true);
		/// <summary>
		/// The prefix is a ref BSTR marshaled both ways, so the component may replace the caller's
		/// string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001c)]
		void UpdateItemUPCCodes([In, Out, MarshalAs(UnmanagedType.BStr)] ref string strNewCiePrefix);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001d)]
		void ClearCurrencyInfo();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
		bool FiscalYearIsClosed([MarshalAs(UnmanagedType.BStr)] string FiscalYearId);
		/// <summary>
		/// The same DateTimeConstant default appears on many date parameters here. When the caller
		/// omits the date, the runtime passes that constant, so the callee cannot tell an omitted
		/// date from an explicit one with the same value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001f)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFiscalYear([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		/// <summary>
		/// Both dates are ref and marshaled both ways, so results come back through the arguments
		/// while the bool is returned separately.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030020)]
		bool GetFirstOpenedFiscalYearDates([In, Out] ref DateTime StartDate, [In, Out] ref DateTime EndDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030021)]
		DateTime GetFirstOpenedFiscalPeriodBegDate();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030022)]
		DateTime GetFiscalYearStartDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030023)]
		DateTime GetFiscalYearEndDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030024)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFirstMonth([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030025)]
		int GetFiscalYearPeriodCount([MarshalAs(UnmanagedType.BStr)] string Year);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030026)]
		void ClearFiscalYearCache();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030027)]
		bool HasFiscalYear([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		/// <summary>
		/// NextFiscalYear is a ref BSTR that the component may write back alongside the bool
		/// result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030028)]
		bool HasNextFiscalYear([MarshalAs(UnmanagedType.BStr)] string CurrentFiscalYear, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string NextFiscalYear);
		/// <summary>
		/// Both arguments are optional ref values. If the caller omits them, C# passes temporaries
		/// and any values written back are lost.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
		bool HasPreviousFiscalYear([In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string PreviousFiscalYear, [In, Out, Optional, DateTimeConstant(599264352000000000L)] ref DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002a)]
		bool GetFiscalPeriodLastYear([In, Out] ref DateTime BegDate, [In, Out] ref DateTime EndDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002b)]
		DateTime GetNextFiscalYearStartDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002c)]
		DateTime GetNextFiscalYearEndDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		/// <summary>
		/// The result is marshaled as a COM interface pointer and surfaces as a CPeriods reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002d)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CPeriods GetFiscalYearPeriods([MarshalAs(UnmanagedType.BStr)] string FiscalYearId);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002e)]
		DateTime GetPreviousFiscalYearStartDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002f)]
		DateTime GetPreviousFiscalYearEndDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030030)]
		DateTime GetFiscalPeriodStartDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030031)]
		DateTime GetFiscalPeriodEndDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030032)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CPeriod GetPreviousFiscalPeriod([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030033)]
		DateTime GetPreviousFiscalPeriodStartDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030034)]
		DateTime GetPreviousFiscalPeriodEndDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030035)]
		void DeleteFiscalYearBudgets([MarshalAs(UnmanagedType.BStr)] string Year);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030036)]
		bool IncludeAllFiscalYears(DateTime Date1, DateTime Date2);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030037)]
		void InitCompanyInfo();
		/// <summary>
		/// This is a parameterized property getter. IncludePhoneInfo defaults to true,
		/// IncludeCountry to false, IncludeRBQAndCCQ to true, and Culture may be omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030001), SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_CieFormattedAddress([In, Optional, DefaultParameterValue(true)] bool IncludePhoneInfo, [In, Optional, DefaultParameterValue(false)] bool IncludeCountry, [In, Optional, DefaultParameterValue(true)] bool IncludeRBQAndCCQ, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003a)]
		int FiscalYearCount();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003b)]
		bool FiscalYearExist([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003d)]
		DateTime GetNextValidDate([In, Optional, DateTimeConstant(599264352000000000L)] DateTime CurrentDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030041)]
		bool IsFiscalYearPurged([MarshalAs(UnmanagedType.BStr)] string FiscalYearId);
		/// <summary>
		/// Unlike most date parameters here, StartDate has no DateTimeConstant default, and the
		/// result is a 16-bit short.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030045)]
		short GetCurrentQuarter([In, Optional] DateTime StartDate);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030046)]
		bool SetCompanyCountryFromName([MarshalAs(UnmanagedType.BStr)] string CountryName);
		/// <summary>
		/// Edition is required, while SpecializedEdition defaults to pseUnspecified and
		/// ForceEdition to false. Connection is a ref interface marshaled both ways, so the
		/// component may replace the caller's connection object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030047)]
		bool PrepareTrial([In] SyraLia.PhoenixEditionOverrideEnum Edition, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref SysaFen.CConnection Connection, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [In] SyraLia.PhoenixSpecializedEditionEnum SpecializedEdition = SyraLia.PhoenixSpecializedEditionEnum.pseUnspecified, [In] bool ForceEdition = false);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030048)]
		void PrepareTrialAppRestart([In] bool ShowMessage = true, [In, MarshalAs(UnmanagedType.BStr)] string CustomMessage = "");
		/// <summary>
		/// The Edition default is a cast of -1, which need not match any named enum member;
		/// Connection is ref as in PrepareTrial.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030049)]
		bool PrepareTrialDB([In, Optional, DefaultParameterValue((SyraLia.PhoenixEditionOverrideEnum) (-1))] SyraLia.PhoenixEditionOverrideEnum Edition, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref SysaFen.CConnection Connection, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
		/// <summary>
		/// Edition uses the same -1 cast default as PrepareTrialDB, and Silent defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004a)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetTrialDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition = (SyraLia.PhoenixEditionOverrideEnum) (-1), [In] bool Silent = false);
		/// <summary>
		/// Create defaults to true and Silent to false, in addition to the -1 Edition default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004b)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetDemoDBFullPath([In] SyraLia.PhoenixEditionOverrideEnum Edition = (SyraLia.PhoenixEditionOverrideEnum) (-1), [In] bool Create = true, [In] bool Silent = false);
		/// <summary>
		/// The optional connection carries IDispatchConstant, as in SetParam.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004c)]
		int GetTransactionCount([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection Connection);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004d)]
		bool HasARegisteredKey();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004f)]
		SyraLia.ProvinceCodeEnum GetCieProvinceCode();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030050)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetProvinceName(SyraLia.ProvinceCodeEnum ProvinceCode);
		/// <summary>
		/// ShowOutOfCanada defaults to true, and the list comes back as a CProperties interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030051)]
		[return: MarshalAs(UnmanagedType.Interface)]
		LormeVio.CProperties GetProvincesList([In] bool ShowOutOfCanada = true);
		/// <summary>
		/// Takes the same ShowOutOfCanada default as GetProvincesList and returns another
		/// CProperties interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030052)]
		[return: MarshalAs(UnmanagedType.Interface)]
		LormeVio.CProperties GetProvincesCodesList([In] bool ShowOutOfCanada = true);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030053)]
		SyraLia.GLAcctTypeChartEnum CieAccountTypeChart();
		/// <summary>
		/// IncludeInternal defaults to false, and the result comes back as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030054)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetInterPayCategoriesCriterias([In] bool IncludeInternal = false);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030055)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetInterPayCodesCriterias([In] bool IncludeInternal = false);
		/// <summary>
		/// MarshalAs Struct returns a COM VARIANT, which surfaces in managed code as object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030057)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ClearInventoryUpdateLockParam();
		/// <summary>
		/// UserName is an optional ref BSTR that the component may fill while returning the bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030058)]
		bool IsProcessingInventoryUpdate([In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string UserName);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030059)]
		SyraLia.InventoryCalcMethod InventoryCalcMethod();
	    /// <summary>
	    /// These three properties carry no DispId or InternalCall attributes, yet their position
	    /// after InventoryCalcMethod still fixes their interface slots.
	    /// </summary>
	    string Name { get; }
	    global::System.DateTime SessionDate { get; }
	    global::ValraTro.CCurrencyInfo CurrencyInfo { get; }
	}
}
