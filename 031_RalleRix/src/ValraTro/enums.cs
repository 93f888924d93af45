/*
 * Defines enumerations exposed to COM, each tagged with a GUID so that it keeps a fixed identity
 * in the type library. Each member is an integer constant; where no value is written, the compiler
 * counts up by one from the previous member, starting at 0. The numbers are what cross the COM
 * boundary, so a member's position in the list matters as much as its name.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// All seven members have explicit values, so dsdrNone still gets 0 despite being declared
    /// last, and it is also default(DefaultSegmentDefRulesEnum).
    /// </summary>
    [Guid("2EC0CFB6-2E04-4423-BB24-0292561E5F15")]
    public enum DefaultSegmentDefRulesEnum
    {
        dsdrNoValueAuthorized = 1,
        dsdrAlwaysUseThisValue = 2,
        dsdrNeededDontUseDefault = 3,
        dsdrOptionalDontUseDefault = 4,
        dsdrNeededUseDefault = 5,
        dsdrOptionalUseDefault = 6,
        dsdrNone = 0
    }

    [Guid("9673F2C9-48CE-40C2-92AD-FEB74066C13B")]
    public enum DesktopDashboardSettingsEnum
    {
        /// <summary>
        /// No explicit values: ddsAutomatic is 0 and therefore the default, ddsAlways is 1 and
        /// ddsNever is 2, so reordering these members changes their numbers.
        /// </summary>
        ddsAutomatic,
        ddsAlways,
        ddsNever
    }

    [Guid("1A15DAAA-BA53-408E-BBB2-35C14246087A")]
    public enum DynaOfficeAddInEnum
    {
        /// <summary>
        /// doaiNone is 0 and therefore the default value, even though it is declared last.
        /// </summary>
        doaiOutlookAddIn = 1,
        doaiExcel = 2,
        doaiNone = 0
    }

    [Guid("EE6AF914-5AE5-41EB-90EB-936E1B571A64")]
    public enum DynaPhoenixAppSettings
    {
        /// <summary>
        /// Counting starts at 0, and each explicit value restarts the count from itself, so
        /// inserting a member shifts every implicit value after it up to the next explicit one.
        /// </summary>
        pasPayCodeGroupIncomesVisible,
        pasPayCodeGroupAdvantagesVisible,
        pasPayCodeGroupDeductionsVisible,
        pasPayCodeGroupGLEntriesVisible,
        pasNegotiumImportNegotiumFiles,
        pasNegotiumExportNegotiumFolder,
        pasDynXMLFilename,
        pasLastCieCleanClose,
        pasAlwaysUseDateAsSessionDate,
        pasPrintingTemplateStatement,
        pasPrintingTemplateEnvelope,
        pasMarginsT4Top,
        pasMarginsT4Left,
        pasMarginsR1Top,
        pasMarginsR1Left,
        pasDisplayCustomTempltHelp,
        /// <summary>
        /// This member is 16; the next member is pinned at 18, so no member has the value 17.
        /// </summary>
        pasAskQuestionsDisplayInvoiItemsTaxesQuestion,
        pasAskQuestionsDisplayReportRefreshQuestion = 18,
        pasAskQuestionsDisplayPurchItemsTaxesQuestion,
        pasAskQuestionsDisplayPurchTransportTaxesQuestion,
        /// <summary>
        /// Pinned at 22 after pasAskQuestionsDisplayPurchTransportTaxesQuestion at 20, which leaves
        /// 21 without a member.
        /// </summary>
        pasAskQuestionsDisplayChqItemsTaxesQuestion = 22,
        pasAskQuestionsDisplayChqTransportTaxesQuestion,
        /// <summary>
        /// Set to 25, which skips 24; counting resumes from here, so pasShowDesktopOnLoad ends at
        /// 33 before the jump to 36.
        /// </summary>
        pasAskQuestionsDisplayDBOpenNetworkWarningQuestion = 25,
        pasAdminChargesDefaultTemplate,
        pasBankConcilOFXPath,
        pasSuppPaymentLotPaymentMethod,
        pasSuppPaymentPaymentMethod,
        pasDateChangeTimerEnabled,
        pasDirectDepositPath,
        pasAddModeRecordLocatorEnabled,
        pasShowDesktopOnLoad,
        pasDesktopMostUsedCount = 36,
        pasUseOutlookIntegration,
        pasShowStatusBar,
        /// <summary>
        /// Set to 40, which leaves 39 without a member after pasShowStatusBar at 38; counting then
        /// runs to pasGenerateEntriesForWorksInProgress at 75.
        /// </summary>
        pasHeaderTitlePrint = 40,
        pasMarginsT5018Top,
        pasMarginsT5018Left,
        pasMarginsT5018SummaryTop,
        pasMarginsT5018SummaryLeft,
        pasDefaultPrinterEnv,
        pasDefaultPrinterPackSlip,
        pasDefaultPrinterStat,
        pasDefaultPrinterEstOrd,
        pasDefaultPrinterChqRemb,
        pasDefaultPrinterChqSupp,
        pasDefaultPrinterChqPay,
        pasDefaultPrinterPO,
        pasDefaultPrinterInv,
        pasDefaultPrinterAll,
        pasDefaultPrinterChqRPD,
        pasDefaultPrinterChqBnkTr,
        pasDefaultPrinterChqTax,
        pasDefaultPrinterChqReg,
        pasDefaultPrinterStickerCustomer,
        pasDefaultPrinterStickerAddress,
        pasDefaultPrinterStickerSupplier,
        pasDefaultPrinterStickerPurchase,
        pasDefaultPrinterStickerItem,
        pasDefaultPrinterStickerInvoice,
        pasDefaultPrinterStickerEmployee,
        pasPrintingTemplateStickerCustomer,
        pasPrintingTemplateStickerAddress,
        pasPrintingTemplateStickerSupplier,
        pasPrintingTemplateStickerPurchase,
        pasPrintingTemplateStickerItem,
        pasPrintingTemplateStickerInvoice,
        pasPrintingTemplateStickerEmployee,
        pasPrintingTemplateStickerAssembly,
        pasPrintStickerAssembly,
        pasGenerateEntriesForWorksInProgress,
        /// <summary>
        /// Set to 85, which skips 76 to 84; tracing forward, pasSearchMenuMode reaches 123.
        /// </summary>
        pasUseAutomaticCCQRatesUpdate = 85,
        pasUseAutomaticPurchaseOrderCreation,
        pasDefaultPrinterAssembly,
        pasDefaultPrinterInvTransfer,
        pasDefaultPrinterT5018,
        pasDefaultPrinterT4R1,
        pasDefaultPrinterHandwrittenChecks,
        pasDefaultPrinterLetterEmpl,
        pasDefaultPrinterLetterCust,
        pasDefaultPrinterLetterSupp,
        pasDesktopDashboardLayout,
        pasMarginsT4SumTop,
        pasMarginsT4SumLeft,
        pasMarginsR1SumTop,
        pasMarginsR1SumLeft,
        pasShowHtmlWelcomeScreen,
        pasInvEvalSummaryCalcPercentage,
        pasAskQuestionsDisplaySegmentWarning,
        pasShowDashboardOnDesktop,
        pasUseCustomerCodes,
        pasUseShippingAddressCodes,
        pasUseSupplierCodes,
        pasUseEmployeeCodes,
        pasUsePayCategoryCodes,
        pasUsePayCodeCodes,
        pasUsePayGroupCodes,
        pasUseProjectCodes,
        pasUseTaxCodeCodes,
        pasUseTaxGroupCodes,
        pasUseTermCodes,
        pasAskQuestionsUpdateDateRequiredByItem,
        pasAutoRoundRowDiscount,
        pasAskBestResolution,
        pasShowAppCloseQuestion,
        pasShowTOTD,
        /// <summary>
        /// This member is 120, far from the other sticker printers at 59 to 65, because its
        /// position in the list, not its name, sets the value.
        /// </summary>
        pasDefaultPrinterStickerAssembly,
        pasLabelPrinterBeforePrint,
        pasOpenInvoicingModeFromDrill,
        pasSearchMenuMode,
        /// <summary>
        /// Set to 125, which skips 124; the final member, pasUseAgingByDueDate, is therefore 149.
        /// </summary>
        pasAskQuestionsDisplayImportdontaskOutlookQuestion = 125,
        pasAskQuestionsDisplayImportOutlookQuestion,
        pasACPChequesDateFormat,
        pasAskQuestionsAutoAddSegmentWarning,
        pasWarningTD1CreateOnEmpl,
        pasWarningTD1CreateMultiEmpl,
        pasDisplayCoolBarHelp,
        pasAlwaysOpenOutlook,
        pasUseAccountingQueriesCache,
        pasUseDynamicInventoryUpdate,
        pasCloseReportAfterExport,
        pasPrintReceiptEnabled,
        pasAskQuestionsDisplayCountryChangedSupp,
        pasAskQuestionsDisplayCountryChangedCust,
        pasAskQuestionDisplayRefreshInvoice,
        pasUseExcelIntegration,
        pasAutoTransformCashierOrderToInv,
        pasAskQuestionDisplayPayCumulAmnt,
        pasLinkInvoiceToPurchaseOrder,
        pasConsiderQtyReservedAndOrderedTheSame,
        pasUseAdvancedProjectCodes,
        pasUseReservedQtyOnOrder,
        pasAskQuestionsSourceNameQuestion,
        pasUsePinCode,
        pasUseAgingByDueDate
    }
}
