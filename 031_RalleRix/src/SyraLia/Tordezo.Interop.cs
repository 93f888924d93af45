using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SyraLia {
    
    #region ENUMS

    /// <summary>
    /// List of prechoix used in date filters.
    /// </summary>
    [Guid("6C9036A4-0ACE-4A0F-B571-B1BA9BAFAA18")]
    public enum DateListEnum {
        /// <summary>
        /// dlUndefined is -1, outside the 0..44 range of real presets, so it can mark "no choice"
        /// without clashing with dlToday, which is 0. Because these values cross the COM boundary,
        /// existing numbers must not be renumbered. New presets should take unused numbers below
        /// dlSeparator.
        /// </summary>
        dlUndefined = -1,
        dlToday = 0,
        dlYesterday = 1,
        dlLast7Days = 2,
        dlThisMonth = 3,
        dlLast30Days = 4,
        dlThisYear = 5,
        dlAll = 6,
        dlCustom = 7,
        dlTodayLastYear = 8,
        dlYesterdayLastYear = 9,
        dlThisWeek = 10,
        dlThisWeekToDate = 11,
        dlThisWeekLastYear = 12,
        dlThisWeekToDateLastYear = 13,
        dlLast7DaysLastYear = 14,
        dlThisMonthToDate = 15,
        dlThisMonthLastYear = 16,
        dlThisMonthToDateLastYear = 17,
        dlLast30DaysLastYear = 18,
        dlThisYearToDate = 19,
        dlLastYear = 20,
        dlLastYearToDate = 21,
        dlThisFiscalYear = 22,
        dlThisFiscalYearToDate = 23,
        dlLastFiscalYear = 24,
        dlLastFiscalYearToDate = 25,
        dlThisQuarter = 26,
        dlThisQuarterToDate = 27,
        dlThisQuarterLastYear = 28,
        dlThisQuarterToDateLastYear = 29,
        dlThisFiscalQuarter = 30,
        dlThisFiscalQuarterToDate = 31,
        dlThisFiscalQuarterLastYear = 32,
        dlThisFiscalQuarterToDateLastYear = 33,
        dlNextWeek = 34,
        dlNextMonth = 35,
        dlNextQuarter = 36,
        dlNextFiscalQuarter = 37,
        dlLastMonth = 38,
        dlLastMonthLastYear = 39,
        dlThisFiscalPeriod = 40,
        dlThisFiscalPeriodToDate = 41,
        dlThisFiscalPeriodLastYear = 42,
        dlThisFiscalPeriodToDateLastYear = 43,
        dlPreviousQuarter = 44,
        /// <summary>
        /// dlSeparator is far above the real presets, so range checks over the date choices can
        /// exclude it. From the name, it stands for a divider entry in the list and not a date
        /// range.
        /// </summary>
        dlSeparator = 1000
    }


    /// <summary>
    /// Default printer value
    /// </summary>
    [Guid("33FB4C58-504B-4EE8-91E1-4FCB6EF165B3")]
    public enum DefaultPrinter {
        /// <summary>
        /// Default printer.
        /// </summary>
        dpDefault = 1
    }


    /// <summary>
    /// Type of source for direct deposit(DD)
    /// </summary>
    /// <remarks>
    /// DDS : Direct Deposit Source
    /// </remarks>
    [Guid("8AB8F17F-208F-48B8-9629-3D860D7F5089")]
    public enum DirectDepositSourceEnum {
        ddsPayCheck = 1,
        ddsSupplierPayment = 2,
        ddsCustomerPayment = 3,
        ddsPurchasingInvoice = 4,
        ddsCustomerInvoice = 5,
        ddsCustomerOrder = 6,
        /// <summary>
        /// ddsNone is 0 even though it is listed last, so a zero-initialised field or an unset COM
        /// value reads as ddsNone.
        /// </summary>
        ddsNone = 0
    }


    /// <summary>
    /// Type of entities.
    /// </summary>
    /// <remarks>
    /// Et: Entity type
    /// </remarks>
    [Guid("42A6E661-8C75-40FC-B9E5-B0CCF3C4D2F7")]
    public enum EntityTypeEnum {
        /// <summary>
        /// Employee
        /// </summary>
        etEmployee = 0,
        /// <summary>
        /// Supplier
        /// </summary>
        etSupplier = 1,
        /// <summary>
        /// Customer
        /// </summary>
        etCustomer = 2,
        /// <summary>
        /// Typically sales representative
        /// </summary>
        etOther = 3
    }


    /// <summary>
    /// Error action
    /// </summary>
    /// <remarks>
    /// EAA: Error action
    /// </remarks>
    [Guid("F40BB329-5135-4CF8-BB60-CA9B239BF712")]
    public enum ErrorActionEnum {
        /// <summary>
        /// Retry the action.
        /// </summary>
        eaaRetry = 0,
        /// <summary>
        /// Ignore transactions in errors.
        /// </summary>
        eaaIgnore = 1,
        /// <summary>
        /// Abort all the process for the current document.
        /// </summary>
        eaaAbort = 2
    }


    /// <summary>
    /// General ledger account type.
    /// </summary>
    /// <remarks>
    /// GLAT: GL account type
    /// </remarks>
    [Guid("DDA416B0-CE87-4DBF-AD15-2263F4DE9425")]
    public enum GLAccountTypeEnum {
        /// <summary>
        /// General financial statement account (balance sheet)
        /// </summary>
        glatActif = 1,
        /// <summary>
        /// Liabilities and capital accounts (balance sheet)
        /// </summary>
        glatPassif = 2,
        /// <summary>
        /// Capital accounts (statement of operations)
        /// </summary>
        glatCapital = 3,
        /// <summary>
        /// Typically revenue accounts (statement of operations)
        /// </summary>
        glatRevenue = 4,
        /// <summary>
        /// Typically Cost Of Material Sold accounts (statement of operations)
        /// </summary>
        glatCMV = 5,
        /// <summary>
        /// Typically Expenses (statement of operations)
        /// </summary>
        glatExpenses6 = 6,
        /// <summary>
        /// Typically Expenses (statement of operations)
        /// </summary>
        glatExpenses7 = 7,
        /// <summary>
        /// Typically Expenses (statement of operations)
        /// </summary>
        glatExpenses8 = 8,
        /// <summary>
        /// Typically Expenses (statement of operations)
        /// </summary>
        glatExpenses9 = 9
    }


    /// <summary>
    /// General ledger account type chart
    /// </summary>
    [Guid("491C24AA-A65D-4ED2-8DD5-3A8F252626FD")]
    public enum GLAcctTypeChartEnum {
        /// <summary>
        /// These values are exposed through COM, so they must not be renumbered.
        /// </summary>
        glatcNorthAmerica = 1,
        glatcFrance = 2,
        glatcOther = 3
    }


    /// <summary>
    /// General ledger account type defination.
    /// </summary>
    [Guid("20A36775-4CC1-4C5A-92A7-657714340467")]
    public enum GLAcctTypeDefEnum {
        /// <summary>
        /// Balance sheet and income statement share the enum through the values 1 and 2.
        /// </summary>
        glatdBilan = 1,
        glatdResultat = 2
    }


    /// <summary>
    /// Financial statement group type.
    /// </summary>
    /// <remarks>
    /// GLGT : GLGroup type
    /// </remarks>
    [Guid("48AAF166-2F02-41A3-9C6D-8BD0817D8E58")]
    public enum GLGroupTypeEnum {
        /// <summary>
        /// glgtInvalid is -1 and sits outside the 1..7 line types, so it cannot be mistaken for a
        /// real group line type.
        /// </summary>
        glgtInvalid = -1,
        glgtSubGroupHeader = 1,
        glgtSubGroupAccount = 2,
        glgtSubGroupTotal = 3,
        glgtGroupAccount = 4,
        glgtGroupTotal = 5,
        glgtDetail = 6,
        glgtHeader = 7
    }


    /// <summary>
    /// General ledger validation error type.
    /// </summary>
    /// <remarks>
    /// GLVET: GL Validation Error Type
    /// </remarks>
    [Guid("8AAEF1A4-7330-457A-878A-D55A47D0E85D")]
    public enum GLValidationErrorTypeEnum {
        /// <summary>
        /// No errors.
        /// </summary>
        glvetNone = 0,
        /// <summary>
        /// Group footer without group header.
        /// </summary>
        glvetGroupFooterWOHeader = 1,
        /// <summary>
        /// SubGroup footer without subgroup header.
        /// </summary>
        glvetSubGroupFooterWOHeader = 2,
        /// <summary>
        /// Group header without footer.
        /// </summary>
        glvetGroupHeaderWOFooter = 3,
        /// <summary>
        /// Subgroup header without footer.
        /// </summary>
        glvetSubGroupHeaderWOFooter = 4,
        /// <summary>
        /// Group Header Where a subgroup is still open.
        /// </summary>
        glvetGroupHeaderWOpenedSubGroup = 5,
        /// <summary>
        /// Subgroup account when there's no subgroup.
        /// </summary>
        glvetMisplacedSubGroupAcct = 6,
        /// <summary>
        /// Group account when there's no group.
        /// </summary>
        glvetMisplacedGroupAcct = 7,
        /// <summary>
        /// Detail account when there's no group.
        /// </summary>
        glvetMisplacedDetailAcct = 8,
        /// <summary>
        /// Header with transaction.
        /// </summary>
        glvetGroupHeaderWithTrans = 9,
        /// <summary>
        /// Footer with transaction.
        /// </summary>
        glvetGroupFooterWithTrans = 10,
        /// <summary>
        /// Header with transaction.
        /// </summary>
        glvetSubGroupHeaderWithTrans = 11,
        /// <summary>
        /// Footer with transaction.
        /// </summary>
        glvetSubGroupFooterWithTrans = 12,
        /// <summary>
        /// Duplicate of GLAcctId.
        /// </summary>
        glvetDuplicateGLAcctId = 13
    }


    /// <summary>
    /// The inventory total value calculation method.
    /// </summary>
    /// <remarks>
    /// Icm : Inventory Calculation Method
    /// </remarks>
    [Guid("B63A8221-DEA5-460D-BB9B-ECAD5A820D85")]
    public enum InventoryCalcMethod {
        /// <summary>
        /// Based on average costs for all goods in stock.
        /// </summary>
        icmAvgCost = 0,
        /// <summary>
        /// Based on the cost of goods that have just received.
        /// </summary>
        icmLastCost = 1,
        /// <summary>
        /// Based on oldest goods in stock (FIFO).
        /// </summary>
        icmFIFO = 2,
        /// <summary>
        /// Based on newest goods in stock (LIFO).
        /// </summary>
        icmLIFO = 3
    }


    /// <summary>
    /// Inventory cost update type.
    /// </summary>
    /// <remarks>
    /// IUT: Inventory Update Type
    /// </remarks>
    [Guid("B47C47E0-5370-4DCF-8DD7-83522C7FAC90")]
    public enum InventoryUpdateTypeEnum {
        /// <summary>
        /// Zero is incremental, so an unset value means an incremental update.
        /// </summary>
        iutIncremental = 0,
        iutFull = 1,
        iutFullOpenedFiscalPeriod = 2
    }


    /// <summary>
    /// Invoice type.
    /// </summary>
    [Guid("B7012FA0-D904-4CEB-8A21-5CF65C8372F5")]
    public enum InvoiceTypeEnum {
        itRegular = 1,
        itCashSale = 2,
        itCreditNotice = 3,
        itAdministrativeCharge = 4,
        /// <summary>
        /// Quotes and orders start at 50 and packing slips at 60, apart from the posted invoice
        /// types 1..4. New values should not be taken from inside those gaps without checking where
        /// they are grouped by range.
        /// </summary>
        itQuote = 50,
        itOrder = 51,
        itPackingSlip = 60
    }


    /// <summary>
    /// Margin type
    /// </summary>
    /// <remarks>
    /// MT: margin type
    /// </remarks>
    [Guid("3988D46D-047C-4F97-82D5-E773DB1A9C88")]
    public enum MarginTypeEnum {
        mtOnAuthorization = 1,
        mtNoMargin = 2,
        mtUnlimited = 3,
        mtToVerify = 4
    }


    /// <summary>
    /// Indicates the status of a purchase order
    /// </summary>
    [Guid("58F12676-A126-4D05-B76D-C6C94C60CF3A")]
    public enum POStatusEnum {
        posExpected = 1,
        posCompleted = 2
    }


    /// <summary>
    /// Payroll code type. Expressed as what it is instead of a payroll nature to align with Canadian wording.
    /// </summary>
    /// <remarks>
    /// PCT : PayCodeType
    /// </remarks>
    [Guid("A9C9AB64-EB51-4006-91E3-5E169691B86C")]
    public enum PayCodeTypeEnum {
        /// <summary>
        /// pctFirst and pctAdvantage share the value 1, and pctLast and pctAccumulator share 5, so
        /// a loop from pctFirst to pctLast visits each pay code type once. A new type added after
        /// pctAccumulator falls outside that range unless pctLast moves with it.
        /// </summary>
        pctFirst = 1,
        /// <summary>
        /// Being an alias of pctFirst, converting the value 1 back to a name may give either
        /// pctFirst or pctAdvantage, so code that matches on the name text should not rely on which
        /// one comes back.
        /// </summary>
        pctAdvantage = 1,
        pctDeduction = 2,
        pctGLEntry = 3,
        pctIncome = 4,
        pctAccumulator = 5,
        /// <summary>
        /// Keep this equal to the highest real pay code type so that range loops and range checks
        /// over pctFirst..pctLast stay complete.
        /// </summary>
        pctLast = 5
    }


    /// <summary>
    /// Pay method
    /// </summary>
    /// <remarks>
    /// PMeth : Pay Method
    /// </remarks>
    [Guid("71E4B2D9-6358-41EC-882B-C8651E086159")]
    public enum PayMethodEnum {
        pmFixWeeklySalary = 1,
        pmHourlyBase = 2,
        PayCheque = 3
    }


    /// <summary>
    /// Payment Transaction type
    /// </summary>
    [Guid("43D315C9-08E6-4F88-B53D-EEDFF451547D")]
    public enum PaymentTrxTypeEnum {
        pttPayment = 99,
        /// <summary>
        /// pptDiscount and pptExchange continue straight on from pttPayment at 99. The names differ
        /// only in the prefix, while the values themselves are sequential.
        /// </summary>
        pptDiscount = 100,
        pptExchange = 101
    }


    /// <summary>
    /// Payroll method
    /// </summary>
    /// <remarks>
    /// PER : Payroll Expense Recognition
    /// </remarks>
    [Guid("1A01DF04-95E4-4055-91ED-FE09E447AC33")]
    public enum PayrollExpenseRecognitionEnum {
        perAtChequeDate = 0,
        perExpensesAtEndPeriodDate = 1,
        perExpensesLiabilitiesAtEndPeriodDate = 2
    }


    /// <summary>
    /// Database Phoenix Edition for Payroll
    /// </summary>
    [Guid("DD603C4A-7B57-44CF-919C-64B0D61163F6")]
    public enum PhoenixDatabaseEditionEnum {
        /// <summary>
        /// pdbeUnspecified is -1, so 0 is a real edition here (pdbeFreeEditionOnly). Because of
        /// that, a zero-initialised value is not "unspecified" in this enum.
        /// </summary>
        pdbeUnspecified = -1,
        pdbeFreeEditionOnly = 0,
        pdbeBaseDeluxeOnly = 1,
        pdbePlatinumOnly = 2,
        pdbeEnterpriseSQLOnly = 3,
        pdbeGoldEditionOnly = 4,
        pdbeBaseOnly = 5,
        pdbeDeluxeOnly = 6
    }


    /// <summary>
    /// Phoenix software edition independantly of the payroll module.
    /// </summary>
    [Guid("E3A4099B-ED99-4E96-9F58-8BF0B25E5A0A")]
    public enum PhoenixEditionEnum {
        /// <summary>
        /// Phoenix Account Base Edition
        /// </summary>
        peAccountBase = 2,
        /// <summary>
        /// Phoenix Account Deluxe Edition
        /// </summary>
        peAccountDeluxe = 1,
        /// <summary>
        /// Phoenix Account Free Edition
        /// </summary>
        peAccountFree = 3,
        /// <summary>
        /// Phoenix Account Gold Edition
        /// </summary>
        peAccountGold = 4,
        /// <summary>
        /// Phoenix Invoice Nova Edition
        /// </summary>
        peInvoiceNova = 9,
        /// <summary>
        /// Phoenix Invoice MYOB Edition
        /// </summary>
        peInvoiceMYOB = 8,
        eCrew = 10,
        eVessel = 11
    }


    /// <summary>
    /// Edition that may be applied as an override
    /// during FormLoad()
    /// </summary>
    [Guid("51326119-0115-46E9-9A58-CAEAFED1CD86")]
    public enum PhoenixEditionOverrideEnum {
        /// <summary>
        /// The numbering of these overrides does not match PhoenixEditionEnum; for example, the
        /// Nova edition is 0 here but 9 there. A direct cast between the two enums gives the wrong
        /// edition.
        /// </summary>
        peInvoiceNovaOverride = 0,
        peInvoiceMYOBOverride = 1,
        peAccountBaseOverride = 2,
        peAccountDeluxeOverride = 3,
        peAccountFreeOverride = 4,
        peAccountPlatinumOverride = 5,
        peAccountEnterpriseOverride = 6,
        peAccountGoldOverride = 7
    }


    /// <summary>
    /// Phoenix form type.
    /// </summary>
    [Guid("708E6145-872F-492B-BDB1-8B3BF279D6B8")]
    public enum PhoenixFormType {
        /// <summary>
        /// Maintenance form.
        /// </summary>
        pttMaintenance,
        /// <summary>
        /// Transaction maintenance form.
        /// </summary>
        pttTransaction,
        /// <summary>
        /// Details transaction maintenance form
        /// (rarely found).
        /// </summary>
        pttDetail,
        /// <summary>
        /// Extended transaction form. Accesible
        /// only via an hypherlink.
        /// </summary>
        pttExtended
    }


    /// <summary>
    /// Phoenix financial statement group line type.
    /// </summary>
    /// <remarks>
    /// PGT : Phoenix Group Type
    /// </remarks>
    [Guid("1A37C675-3AFB-495F-B8D4-F8B2479E1C24")]
    public enum PhoenixGroupTypeEnum {
        /// <summary>
        /// This enum has two negative sentinels: pgtInvalid at -2 and pgtAutomatic at -1. They
        /// leave 1..7 for real line types, which use the same numbers as GLGroupTypeEnum, so a
        /// value converts between the two enums with a plain cast.
        /// </summary>
        pgtInvalid = -2,
        pgtAutomatic = -1,
        pgtSubGroupHeader = 1,
        pgtSubGroupAcct = 2,
        pgtSubGroupFooter = 3,
        pgtGroupAcct = 4,
        pgtGroupFooter = 5,
        pgtDetail = 6,
        pgtGroupHeader = 7
    }


    /// <summary>
    /// Database Phoenix Edition for Payroll
    /// </summary>
    [Guid("02BDEECE-2FF0-4449-A8AA-D6D79D0590B1")]
    public enum PhoenixSpecializedEditionEnum {
        /// <summary>
        /// Unlike PhoenixDatabaseEditionEnum, here 0 means unspecified, so a default value falls to
        /// pseUnspecified.
        /// </summary>
        pseUnspecified = 0,
        pseGoldAdvancedPayroll = 1,
        pseGoldPointOfSale = 2,
        pseGoldCRM = 3,
        pseGoldAccounting = 4,
        pseSQLServer = 5
    }


    /// <summary>
    /// Payment method type.
    /// </summary>
    /// <remarks>
    /// PMCT : Payment Method Card Type
    /// </remarks>
    [Guid("FFF2F90D-6B79-486A-8DDD-7A5CEE26504B")]
    public enum PmtMethCardTypeEnum {
        pmctDebit = 1,
        pmctVisa = 2,
        pmctMasterCard = 3,
        pmctAmericanExpress = 4
    }


    /// <summary>
    /// Payment method transaction type.
    /// </summary>
    /// <remarks>
    /// PMTT : Payment Method Transaction Type
    /// </remarks>
    [Guid("1DF20256-63D9-44EC-8767-64B0A228C1CD")]
    public enum PmtMethTransactionTypeEnum {
        /// <summary>
        /// These values are offset by one from PmtMethCardTypeEnum; for example, Visa is 3 here and
        /// 2 there. Casting between the two enums gives the wrong card.
        /// </summary>
        pmttAutomatic = 0,
        pmttManualEntry = 1,
        pmttDebit = 2,
        pmttVisa = 3,
        pmttMasterCard = 4
    }


    /// <summary>
    /// Printing header.
    /// </summary>
    [Guid("B63B3C5F-FF51-43AB-AB7E-7CB5A150B436")]
    public enum PrintHeader {
        phAllPage = 1,
        phFirstPage = 2,
        phNoHeader = 3
    }


    /// <summary>
    /// Profitability type
    /// </summary>
    [Guid("1DF36EAA-3178-4495-A1C9-D735E696E0A3")]
    public enum ProfitabilitiesTypeEnum {
        ptCustomer = 0,
        ptSupplier = 1,
        ptEmployee = 2,
        ptTask = 3,
        ptSlip = 4,
        ptProject = 5
    }


    /// <summary>
    /// Project budget type
    /// </summary>
    /// <remarks>
    /// PBT : Project Budget Type
    /// </remarks>
    [Guid("02F00231-7BE2-4B44-B24F-98D959316D41")]
    public enum ProjBudgetTypeEnum {
        pbtSales = 1,
        pbtPurch = 2,
        pbtHours = 3
    }


    /// <summary>
    /// Project type
    /// </summary>
    [Guid("BAC5BACD-F8DD-4220-87D5-568F4E1C171F")]
    public enum ProjectTypeEnum {
        ptSimple = 1,
        ptAdvanced = 2
    }


    /// <summary>
    /// Canadian Province
    /// </summary>
    [Guid("ED820D84-A89B-4D86-B378-8078EF2D4725")]
    public enum ProvinceCodeEnum {
        /// <summary>
        /// The codes are not in alphabetical order, and Newfoundland and Labrador comes after
        /// pcOutOfCanada at 14. The numbers are stored values, so new entries must take new numbers
        /// and not shift the existing ones.
        /// </summary>
        pcNovaScotia = 1,
        pcPrinceEdwardIsland = 2,
        pcNewBrunswick = 3,
        pcQuebec = 4,
        pcOntario = 5,
        pcManitoba = 6,
        pcNorthWestTerritories = 7,
        pcAlberta = 8,
        pcBritishColumbia = 9,
        pcSaskatchewan = 10,
        pcYukon = 11,
        pcNunavut = 12,
        pcOutOfCanada = 13,
        pcNewFoundlandAndLabrador = 14
    }


    /// <summary>
    /// Quantity level to be used in the cost planner form.
    /// </summary>
    [Guid("667F09F4-2FC1-43A4-B530-0C351E6F97F3")]
    public enum PurchForeCastQtyLvlEnum {
        pqlWithMinLevel = 0,
        pqlWithMaxLevel = 1
    }


    /// <summary>
    /// Purchase type
    /// </summary>
    [Guid("DC904324-6102-4617-A4BB-3D4BF3185FF8")]
    public enum PurchaseTypeEnum {
        ptPurchaseOrder = 1,
        ptReception = 2,
        ptReceptionWithBill = 3,
        /// <summary>
        /// Expense is 50, apart from the purchase document types 1..3.
        /// </summary>
        ptExpense = 50
    }


    /// <summary>
    /// Indicates when the status of a reception
    /// </summary>
    [Guid("492EC972-8B0A-4E43-8E08-38F3ECAC30EF")]
    public enum ReceptionActionEnum {
        raGroupWithUndepositedFunds = 0,
        raDeposit = 1
    }


    /// <summary>
    /// Indicates the status of a reception
    /// </summary>
    [Guid("B705E315-158C-4220-9FE5-59E926627F1E")]
    public enum ReceptionStatusEnum {
        rsExpected = 1,
        rsReceived = 2
    }


    /// <summary>
    /// Recurring transaction frequence
    /// </summary>
    /// <remarks>
    /// RTF : Recurring Transaction Frequency
    /// </remarks>
    [Guid("589F7AB8-954A-4696-9759-B3E629EC1A97")]
    public enum RecurringTransactionFrequencyEnum {
        /// <summary>
        /// The numbers do not follow frequency order; for example, quarterly is 6 and annual is 5.
        /// Sort or compare by explicit mapping and not by numeric value.
        /// </summary>
        rtfNever = 0,
        rtfDaily = 1,
        rtfWeekly = 2,
        rtfMonthly = 3,
        rtfBimonthly = 4,
        rtfAnnualy = 5,
        rtfQuarterly = 6,
        rtfBiannually = 7,
        rtfMonthlyEndMonth = 8
    }


    /// <summary>
    /// Transaction type of recurring transaction.
    /// </summary>
    /// <remarks>
    /// RTT = Recurring Transaction Type
    /// </remarks>
    [Guid("253C6F61-F59B-4299-A763-CEC528A1A2F7")]
    public enum RecurringTransactionTypeEnum {
        rttInvoi = 1,
        rttPurch = 2,
        rttExpense = 3,
        rttGeneralJournal = 4,
        rttWarehouseTransfer = 5,
        rttCheck = 6,
        rttAssembly = 7
    }


    /// <summary>
    /// State of running values.
    /// </summary>
    [Guid("B1389EEE-C7B1-4B6A-A3CA-924A3A09F45A")]
    public enum RunningValuesStateEnum {
        /// <summary>
        /// No date to work on, its last transaction is intact.
        /// </summary>
        rvsOk,
        /// <summary>
        /// Last transaction modified, last running value data
        /// is still intact.
        /// </summary>
        rvsModifiedTransaction,
        /// <summary>
        /// Must be recalculated, last transaction oject refreshed
        /// and previous valid transaction intact.
        /// </summary>
        rvsToBeRecalculated,
        /// <summary>
        /// Last valid transaction intact but out of sync with
        /// main transaction object.
        /// </summary>
        rvsLastGoodTransaction
    }


    /// <summary>
    /// Search menu display mode.
    /// </summary>
    [Guid("860E2765-9EAA-474E-B59B-925012CCBD75")]
    public enum SearchMenuModeEnum {
        /// <summary>
        /// Basic and Advanced modes are enabled.
        /// </summary>
        smmBasicAndAdvanced = 0,
        /// <summary>
        /// Only basic mode is enabled.
        /// </summary>
        smmBasic = 1,
        /// <summary>
        /// Only advanced mode is enabled
        /// </summary>
        smmAdvanced = 2
    }


    /// <summary>
    /// Send method
    /// </summary>
    /// <remarks>
    /// SM: Send Method
    /// </remarks>
    [Guid("200862A5-C4F3-477D-8BBC-337E22A987EB")]
    public enum SendMethodEnum {
        /// <summary>
        /// These are fixed numeric codes and not a sequence, so do not iterate over them as a
        /// range.
        /// </summary>
        smFax = 16,
        smEmail = 17,
        smMail = 80
    }


    /// <summary>
    /// Transaction type of Tax Transaction.
    /// </summary>
    [Guid("F8519511-A79B-479A-9A40-A33CBFB61226")]
    public enum TaxTransactionTypeEnum {
        tttRefund = 1,
        tttPayment = 2
    }


    /// <summary>
    /// Term period.
    /// </summary>
    [Guid("A6EB5002-39F8-4637-A170-FA072C6E1503")]
    public enum TermPeriodEnum {
        tpMonthly = 1,
        tpBIMonthly = 2,
        tpWeekly = 3,
        tpQuartely = 4,
        tpDaily = 5,
        tpCustom = 6
    }


    /// <summary>
    /// Term type
    /// </summary>
    /// <remarks>
    /// TT : Term Type
    /// </remarks>
    [Guid("4028B103-78EA-4D77-BB1B-C614BF8BE32C")]
    public enum TermTypeEnum {
        ttDateDriven = 1,
        ttPaymentCalendar = 2,
        ttPeriodicPayments = 3,
        /// <summary>
        /// TTStandard keeps its different capitalisation, and value 4 is part of the contract.
        /// </summary>
        TTStandard = 4
    }


    /// <summary>
    /// Transaction type.
    /// </summary>
    [Guid("2736F55A-BF5C-4C86-934B-A726D024FA2A")]
    public enum TransactionTypeEnum {
        ttConsolidation = 0,
        ttPurchase = 1,
        ttAdjustment = 2,
        /// <summary>
        /// Value 3 is not used. Leave the gap in place so that the stored values keep their
        /// meaning.
        /// </summary>
        ttWarehouseTransfert = 4,
        ttRec = 5,
        ttAssembly = 6,
        ttSale = 7
    }


    #endregion

    #region INTERFACES

    /// <summary>
    /// ILabelsWizardForm
    /// </summary>
    [Guid("6B850D35-4938-483F-A285-C3470578BFAB")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ILabelsWizardForm
    {
        /// <summary>
        /// Accelerated method for displaying a report.
        /// </summary>
        /// <param name="Report">Report, or report object</param>
        /// <param name="OnPrint">Direct print, no preview</param>
        [DispId(1610809344)]
        bool DisplayReport([MarshalAs(UnmanagedType.IDispatch), In] object Report, [In] bool OnPrint);
    }

    /// <summary>
    /// IPrintViewerForm
    /// </summary>
    [Guid("BDEC0CA8-B2A1-47B4-A05E-4004CF3C34CE")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IPrintViewerForm
    {
        /// <summary>
        /// Call this method to set formatting completed. This method must be called after the last physical page is formatted.
        /// </summary>
        [DispId(1610809351)]
        void PagesComit();

        /// <summary>
        /// Name of the report to be displayed.
        /// </summary>
        /// <param name="value">Name of the report</param>
        [DispId(1610809352)]
        void OpenReport([MarshalAs(UnmanagedType.BStr), In] string value);

        /// <summary>
        /// Displays the form in Panel print Viewer.
        /// </summary>
        [DispId(1610809353)]
        void Display();
        /// <summary>
        /// PreviewReport carries no documentation, so its effect is only what the COM server does
        /// behind DispId 1610809354. Keep this id identical to the one declared on
        /// IPrintViewerFormClass.
        /// </summary>
        [DispId(1610809354)]
        void PreviewReport();
    }

    /// <summary>
    /// _ILabelsWizardForm
    /// </summary>
    [Guid("6B850D35-4938-483F-A285-C3470578BFAB")]
    [CoClass(typeof(ILabelsWizardFormClass))]
    [ComImport]
    public interface _ILabelsWizardForm : ILabelsWizardForm
    {
    }

    /// <summary>
    /// _IPrintViewerForm
    /// </summary>
    [Guid("BDEC0CA8-B2A1-47B4-A05E-4004CF3C34CE")]
    [CoClass(typeof(IPrintViewerFormClass))]
    [ComImport]
    public interface _IPrintViewerForm : IPrintViewerForm
    {
    }

    #endregion

    #region CLASSES

    /// <summary>
    /// ILabelsWizardForm
    /// </summary>
    [Guid("0A076709-7C4E-4E27-990A-62519CF2EB7E")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ILabelsWizardFormClass : _ILabelsWizardForm, ILabelsWizardForm
    {
        /// <summary>
        /// The body runs in the COM server, reached through the dispatch id. This DispId and
        /// signature must stay identical to the ILabelsWizardForm declaration, or calls made
        /// through the class and calls made through the interface will reach different members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        public virtual extern bool DisplayReport([MarshalAs(UnmanagedType.IDispatch), In] object Report, [In] bool OnPrint);
    }

    /// <summary>
    /// IPrintViewerForm
    /// </summary>
    [Guid("6440E303-2FE1-4805-874E-3533367BB755")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class IPrintViewerFormClass : _IPrintViewerForm, IPrintViewerForm
    {
        /// <summary>
        /// Per the interface documentation, call PagesComit only after the last physical page has
        /// been formatted. Calling it earlier marks formatting as complete while pages are still
        /// missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern void PagesComit();

        /// <summary>
        /// The string is marshalled as a BSTR, so the COM side receives it as a length-prefixed
        /// wide string and not a C-style char pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern void OpenReport([MarshalAs(UnmanagedType.BStr), In] string value);

        /// <summary>
        /// DispIds 1610809351 through 1610809354 must match the IPrintViewerForm declarations one
        /// for one. Swapping two of them silently calls the wrong member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern void Display();

        /// <summary>
        /// This is the undocumented preview entry point. It is bound only through DispId
        /// 1610809354.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public virtual extern void PreviewReport();
    }

    #endregion
}
