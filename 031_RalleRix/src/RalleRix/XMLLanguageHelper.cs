/*
 * Declares the COM-facing surface of an XML language helper, a set of integer-valued enums, and an
 * action class. Neither class has C# bodies: the runtime dispatches each extern member to a COM
 * object and converts strings to and from BSTRs. Each enum's member values are what cross the COM
 * boundary. Reordering members, or inserting one inside an implicitly numbered run, shifts every
 * later value and changes what any caller holding the integer receives.
 */
namespace RalleRix {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

	/// <summary>
	/// Calling new creates the COM object whose class ID is this Guid. Because
	/// ClassInterfaceType.None is set, callers use the _CXMLLanguageHelper or CXMLLanguageHelper
	/// interface rather than a generated class interface.
	/// </summary>
	[Guid("B2981044-CBE7-450E-88A2-459CFEFBD5DA")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class CXMLLanguageHelperClass : _CXMLLanguageHelper, CXMLLanguageHelper {
		
		// Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030003)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetTextFromComposedXML([MarshalAs(UnmanagedType.BStr), In] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030004)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ConvertStringToValidXML([MarshalAs(UnmanagedType.BStr), In] string Value);
        /// <summary>
        /// ValidateWithDatabase is a C# optional parameter, so a call that omits it passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030007)]
		public virtual extern bool Validate([MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool ValidateWithDatabase = false);
        /// <summary>
        /// Location takes DataLocationEnum, whose only named values are 1 and 2. The integer 0,
        /// which default(DataLocationEnum) yields, has no name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030008)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetLangTag([In] int ID, [In] DataLocationEnum Location, [MarshalAs(UnmanagedType.BStr), In] string Project);
        /// <summary>
        /// Contrl is passed by reference as an IDispatch. The callee may replace the object, and
        /// the caller's variable then holds whatever the callee returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030009)]
		public virtual extern bool SetEmptyLangTag([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Contrl, [In] bool ReplaceOldXMLTag = false);
        /// <summary>
        /// The result is marshaled as a VARIANT, so the returned object can be any boxed type or
        /// null, and callers must test its type before casting. UserMsgBox defaults to true when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x6003000A)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object DoFullValidation([MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool UserMsgBox = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x6003000B)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetValidXmlText([MarshalAs(UnmanagedType.BStr), In] string Value);
	}

	/// <summary>
	/// Members are numbered implicitly from 0 to 5 in declaration order.
	/// </summary>
	[Guid("2E9FFEF1-5E9F-4CDC-AD90-E8FE57A68F5A")]
	public enum CacheSecurableObjectTypeEnum	{
		csotSystem,
		csotDataObject,
		csotDesignerObject,
		csotQuery,
		csotDashboardLayout,
		csotAutoTask,
	}
	
	/// <summary>
	/// Implicit values run 0 to 4, so cuNever is also what default(CheckForUpdatesFrequencyEnum)
	/// yields.
	/// </summary>
	[Guid("31DA1394-DE0F-4C1D-9F36-F4B83658AF54")]
	public enum CheckForUpdatesFrequencyEnum	{
		cuNever,
		cuDaily,
		cuWeekly,
		cuSemimonthly,
		cuMonthly,
	}
	
	[Guid("2B8B1700-9FA9-4561-BF11-A69C38C444BD")]
	public enum CleanupPhaseEnum	{
		cpPreProcess,
		cpPostProcess,
	}
	
	[Guid("CAEA38B7-B9B4-4D5A-8464-2170BAD3083B")]
	public enum CommitAuditReason	{
		carFieldCreated,
		carFieldAltered,
		carFieldRemoved,
	}
	
	[Guid("A6A4F489-6002-4775-8AA1-A875DED57DA1")]
	public enum CompanyCreationMethod	{
		ccmFromTemplate,
		ccmFromScratch,
		ccmDataConversion,
		ccmCopy,
	}
	
	[Guid("EBF608B1-A5B3-43AE-9BC6-16BC80782098")]
	public enum CounterModeEnum	{
		cmCurrentCounterValue,
		cmNextCounterValue,
	}
	
	[Guid("C751E14E-ACB3-4CDB-B848-7BC886DB5AE6")]
	public enum DashboardActionEnum	{
		daeAutoConnect,
		daeAutoGenerateLayout,
		daeShowChart,
		daeStop,
	}
	
	[Guid("143A3963-EDE5-4F1B-8CD5-4E5AA55B1A04")]
	public enum DashboardDrillDownModeEnum	{
		dddmDefault,
		dddmSystemManager,
	}
	
	[Guid("E5F9D77A-AC70-4A26-A96A-61E736DF60DE")]
	public enum DashboardEditionEnum	{
		ddeUnlicensed,
		ddeStandard,
		ddePro,
	}
	
	/// <summary>
	/// Numbering starts at 1: dlFramework is 1 and dlApplication is 2, so an uninitialized field of
	/// this type holds 0, which matches no member.
	/// </summary>
	[Guid("B51070B5-9070-4811-B772-BEB02AD08A81")]
	public enum DataLocationEnum	{
		dlFramework = 1,
		dlApplication,
	}
	
	[Guid("5E837292-6D6F-40E0-9109-7378DA938265")]
	public enum DataObjectChangedReason	{
		docrRecordDeleted,
		docrRecordAdded,
		docrRecordModified,
		docrMultistepOperation,
	}
	
	[Guid("3FBAAD74-B1AB-4DC3-A7EF-1553811BB0BA")]
	public enum DataObjectOpenMode	{
		doomDefault,
		doomAppendOnly,
		doomReadOnly,
		doomQuery,
	}
	
	[Guid("097D79C7-D7BA-466A-BA4E-E4C0AD75DAFE")]
	public enum DataObjectType	{
		/// <summary>
		/// The first value is 2 and the rest follow implicitly: botExternal is 3 and botView is 4.
		/// Values 0 and 1 have no name.
		/// </summary>
		botCustom = 2,
		botExternal,
		botView,
	}
	
	[Guid("FF88CC33-0722-4318-91A7-6026904E1EA4")]
	public enum DesignerHelpType	{
		/// <summary>
		/// Values run 1, 2, 3, so default(DesignerHelpType) is the unnamed 0.
		/// </summary>
		dhtAskEverytime = 1,
		dhtLocal,
		dhtForum,
	}
	
	[Guid("E90F1DF8-AFA1-4CA0-99AC-09DB74B8F603")]
	public enum DynaAccessDeniedContexEnum	{
		dadcDefault,
	}
	
	/// <summary>
	/// Values are mostly implicit, continuing one past the previous member, with explicit resets
	/// that leave gaps and fill holes out of order. For example, dasAutoCompletePopupDelay ends the
	/// first run at 19. Values 23, 26, 29, 43, 53, 54, 82, 83, 93, 125, 134 and 141 have no member.
	/// </summary>
	[Guid("9876E15A-4E70-4DA3-98AB-5CDCE1A1126D")]
	public enum DalbeDor	{
		dasDBCompact,
		dasDBCompactLeave,
		dasDesignerShowMemberInTree,
		dasDesignerShowMemberDescription,
		dasDesignerScriptEditorTabSize,
		dasDesignerAskToSaveObjects,
		dasDesignerLockControls,
		dasDesignerGridUnits,
		dasDesignerSnapToGrid,
		dasDesignerShowGrid,
		dasDesignerAllowScriptDebugging,
		dasDesignerShowHiddenMembers,
		dasLogPermissionDenied,
		dasUseFadeFX,
		dasDebugLevel,
		dasConnectionDebugLevel,
		dasConnectionAsyncExecute,
		dasConnectionStayConnected,
		dasConnectionDisconnectInterval,
		dasAutoCompletePopupDelay,
		/// <summary>
		/// The jump to 22 leaves 20 and 21 free here. Two QuickList members below claim them
		/// explicitly.
		/// </summary>
		dasSystemLanguage = 22,
		dasBackground = 24,
		dasBackgroundTile,
		dasGridNewRowPos = 27,
		dasQuickListShowVirtualTextBox,
		/// <summary>
		/// These two explicit values fill the hole left before dasSystemLanguage. Since 20 and 21
		/// are not produced anywhere by implicit numbering, no two members share a value.
		/// </summary>
		dasQuickListIncrementalResetDelay = 20,
		dasQuickListIncrementalAdviseDelay = 21,
		/// <summary>
		/// Implicit numbering restarts here, so the following members run 31, 32 and so on, up to
		/// dasConnectionAsyncTimer at 42.
		/// </summary>
		dasQuickListUseHelperAfterFilter = 30,
		dasQuickListSaveSortAndGroupSettings,
		dasUseMultipleFormInstances,
		dasDesignerSyncCaption,
		dasAddNewAfterSave,
		dasAllowCompactOnCommit,
		dasUseDisplayFieldsCaching,
		dasUseSubSectionCaching,
		dasDesignerShowRefreshMembersWizardPage,
		dasUseRealTimeValidation,
		dasDesignerAutoSwitchToQuickCustomizeAfterCommit,
		dasSubSectionCachingOption,
		dasConnectionAsyncTimer,
		/// <summary>
		/// From 44, the run continues to dasDesignerUseCategoriesInCompanyTree at 52.
		/// </summary>
		dasFrameworkMinVersion = 44,
		dasDesignerShowIndexManager,
		dasSMTPServer,
		dasSMTPPort,
		dasSafeMode,
		dasBackupFrequency,
		dasShowAdvancedObjectLocationEditor,
		dasReportExportJPGQuality,
		dasDesignerUseCategoriesInCompanyTree,
		dasValidationTimerInterval = 55,
		/// <summary>
		/// Setting 56 explicitly gives the same value implicit numbering would give after 55.
		/// </summary>
		dasNavigationSel = 56,
		dasEnterKeyAsTab,
		dasForceOneTordezoAuthAdmin,
		dasMessengerShowTimeStamp,
		dasMessengerTimerDelay,
		dasMessengerTimerInConversationDelay,
		dasShowBlockInConnectionsManager,
		dasMessengerIsAvailable,
		dasMessengerShowOnlineNotification,
		dasMessengerOnlineSound,
		dasMessengerMessageSound,
		dasAllowLibrariesVersioning,
		dasDashboardAutoOpenLastLayout,
		dasShowAutoCompleteList,
		dasDashboardShowQueryResultTimeStamp,
		dasDashboardShowDatabindingModeInfo,
		dasMessengerNewMessageNotification,
		dasDashboardAllowDrillDownOnUnselectedChart,
		dasAddAfterLoad,
		dasUseKeySetMode,
		dasAutoSkipLoadInDrillDownMode,
		dasRestoreMDIWindowState,
		dasUseLazyLoadingInQuickList,
		dasShowAppendOnlyOpenMode,
		dasShowAllLanguages,
		dasWaitInitialFetchCompleteDelay,
		/// <summary>
		/// Restarts at 84 after dasWaitInitialFetchCompleteDelay took 81.
		/// </summary>
		dasDashboardAutoRefreshDataOnLayoutOpen = 84,
		dasDashboardShowIndicatorFlags,
		dasDashboardUseSystemTray,
		dasDashboardHideWhenMinimized,
		dasShowFalseInsteadOfNullInQuickList,
		dasBackupDatabaseOnUpdate,
		dasSMTPSenderEmail,
		dasDashboardAutoRefreshOnFilterComboChanged,
		dasDashboardProcessEventsActions,
		/// <summary>
		/// Restarts at 94. The run continues through dasShowAdvancedSettings at 123.
		/// </summary>
		dasDashboardAutoSaveData = 94,
		dasAskBackupOnCommit,
		dasAskKickUsersOnCommit,
		dasDashboardOrbComPort,
		dasDashboardOrbEnabled,
		dasDashboardModalDrillDown,
		dasAllowUserPasswordSaving,
		dasPowerMode,
		dasDataPath,
		dasAdvancedQueryEditor,
		dasIgnoreOpenMode,
		dasAutoExpandGridGroups,
		dasMessengerInvitationSound,
		dasDynaGridApplyRowPositionOnSort,
		dasDashboardDrillDownMode,
		dasDashboardTabMode,
		dasMessengerShowRecentHistory,
		dasUseDotNetPrintLib,
		dasShowAdvancedAutoTasksCategoryEditor,
		dasShowUnavailableAutoTasksInManager,
		dasAllowSystemAutoTasksEdition,
		dasBackupMode,
		dasDashboardAllowSystemLayoutsEdition,
		dasDashboardShowChartTag,
		dasDashboardRunRefreshInNewThread,
		dasDashboardUseNewAppObjectForEachThread,
		dasCountry,
		dasAlterColumnOnCommit,
		dasUseArrowToNavigateColumnsInQuickList,
		dasShowAdvancedSettings,
		/// <summary>
		/// dasMessengerIdleTime is 124. The next member is set to 126, and the run then continues
		/// to dasUseStatistics at 133.
		/// </summary>
		dasMessengerIdleTime = 124,
		dasAutoLocateACValueInQuickList = 126,
		dasSMTPUser,
		dasSMTPPassword,
		dasSMTPUseSSL,
		dasTranslatorValidateMaximumLength,
		dasDesignerHelpType,
		dasUseUrlBetaSite,
		dasUseStatistics,
		dasTranslatorAutoRemoveRevisedFlag = 135,
		dasTranslatorAutoRemoveModifiedFlag,
		dasDatabaseCopyTempFolder,
		dasAutoAddToolbarButtons,
		dasQueryExecutionTimeOut,
		dasCheckForUpdatesOnStartup,
		dasEnableSynchronization = 142,
		dasSyncName,
		dasSyncDescription,
		dasShowSectionAttributesEditor,
		dasSyncFileSize,
		dasSyncDataRetentionDelay,
		dasUseQuickListDynamicFilter,
		dasExclusiveSyncImport,
		dasProxy = 150,
		dasMessengerKeySearchDelay,
		/// <summary>
		/// These two members lack the das prefix but still continue the numbering: SendMailTo is
		/// 152 and SendMailSubject is 153. dasOldAutoTask ends the enum at 155.
		/// </summary>
		SendMailTo,
		SendMailSubject,
		dasAllowDeleteLastSecurityAdministrator,
		dasOldAutoTask,
	}
	
	[Guid("DB52B8D2-4043-469D-B34E-5A0BAB0F6882")]
	public enum DynaAuditEventEnum	{
		/// <summary>
		/// Numbered 1 through 7, so 0 has no member.
		/// </summary>
		daeCommitFullCustomize = 1,
		daeCommitQuickCustomize,
		daeCommitUsers,
		daeDBUpdate,
		daeFieldCreated,
		daeFieldAltered,
		daeFieldRemoved,
	}
	
	[Guid("9DC0FC36-5C3E-4A75-A2BB-3C426ED8F18F")]
	public enum DynaCountries	{
		/// <summary>
		/// The first block runs implicitly from dcUnknown at 0 to dcZimbabwe at 193. Inserting a
		/// member anywhere in it would renumber every later country.
		/// </summary>
		dcUnknown,
		dcAfghanistan,
		dcAlbania,
		dcAlgeria,
		dcAndorra,
		dcAngola,
		dcAntiguaAndBarbuda,
		dcArgentina,
		dcArmenia,
		dcAustralia,
		dcAustria,
		dcAzerbaijan,
		dcBahamas,
		dcBahrain,
		dcBangladesh,
		dcBarbados,
		dcBelarus,
		dcBelgium,
		dcBelize,
		dcBenin,
		dcBhutan,
		dcBolivia,
		dcBosniaAndHerzegovina,
		dcBotswana,
		dcBrazil,
		dcBrunei,
		dcBulgaria,
		dcBurkina,
		dcBurma,
		dcBurundi,
		dcCambodia,
		dcCameroon,
		dcCanada,
		dcCapeVerde,
		dcCentralAfricanRepublic,
		dcChad,
		dcChile,
		dcChina,
		dcColombia,
		dcComoros,
		dcCongoDemocraticRepublic,
		dcCostaRica,
		dcCroatia,
		dcCuba,
		dcCyprus,
		dcCzechRepublic,
		dcDenmark,
		dcDjibouti,
		dcDominica,
		dcDominicanRepublic,
		dcEcuador,
		dcEgypt,
		dcElSalvador,
		dcEquatorialGuinea,
		dcEritrea,
		dcEstonia,
		dcEthiopia,
		dcFiji,
		dcFinland,
		dcFrance,
		dcGabon,
		dcGambia,
		dcGeorgia,
		dcGermany,
		dcGhana,
		dcGreece,
		dcGrenada,
		dcGuatemala,
		dcGuinea,
		dcGuineaBissau,
		dcGuyana,
		dcHaiti,
		dcHolySee,
		dcHonduras,
		dcHungary,
		dcIceland,
		dcIndia,
		dcIndonesia,
		dcIran,
		dcIraq,
		dcIreland,
		dcIsrael,
		dcItaly,
		dcIvoryCoast,
		dcJamaica,
		dcJapan,
		dcJordan,
		dcKazakhstan,
		dcKenya,
		dcKiribati,
		dcKuwait,
		dcKyrgyzstan,
		dcLaos,
		dcLatvia,
		dcLebanon,
		dcLesotho,
		dcLiberia,
		dcLibya,
		dcLiechtenstein,
		dcLithuania,
		dcLuxembourg,
		dcMacedonia,
		dcMadagascar,
		dcMalawi,
		dcMalaysia,
		dcMaldives,
		dcMali,
		dcMalta,
		dcMarshall,
		dcMauritania,
		dcMauritius,
		dcMexico,
		dcMicronesia,
		dcMoldova,
		dcMonaco,
		dcMongolia,
		dcMorocco,
		dcMozambique,
		dcNamibia,
		dcNauru,
		dcNepal,
		dcNetherlands,
		dcNewZealand,
		dcNicaragua,
		dcNiger,
		dcNigeria,
		dcNiue,
		dcDemocraticPeoplesRepublicOfKorea,
		dcNorway,
		dcOman,
		dcPakistan,
		dcPalau,
		dcPanama,
		dcPapuaNewGuinea,
		dcParaguay,
		dcPeru,
		dcPhilippines,
		dcPoland,
		dcPortugal,
		dcPuertoRico,
		dcQatar,
		dcRomania,
		dcRussia,
		dcRwanda,
		dcSaintKittsAndNevis,
		dcSaintLucia,
		dcSaintVincentAndtheGrenadines,
		dcSanMarino,
		dcSaoTomeAndPrincipe,
		dcSaudiArabia,
		dcSenegal,
		dcSeychelles,
		dcSierraLeone,
		dcSingapore,
		dcSlovakia,
		dcSlovenia,
		dcSolomonIslands,
		dcSomalia,
		dcSouthAfrica,
		dcRepublicOfKorea,
		dcSpain,
		dcSriLanka,
		dcStMaarten,
		dcSudan,
		dcSuriname,
		dcSwaziland,
		dcSweden,
		dcSwitzerland,
		dcSyria,
		dcTajikistan,
		dcTanzania,
		dcThailand,
		dcTogo,
		dcTonga,
		dcTrinidadAndTobago,
		dcTunisia,
		dcTurkey,
		dcTurkmenistan,
		dcTuvalu,
		dcUganda,
		dcUkraine,
		dcUnitedArabEmirates,
		dcUnitedKingdom,
		dcUnitedStates,
		dcUruguay,
		dcUzbekistan,
		dcVanuatu,
		dcVenezuela,
		dcVietnam,
		dcSamoa,
		dcYemen,
		dcYugoslavia,
		dcZambia,
		dcZimbabwe,
		/// <summary>
		/// A second block starts at 10000 and runs to dcWesternSahara at 10040. Adding members at
		/// the end of the first block cannot collide with it.
		/// </summary>
		dcAlandIslands = 10000,
		dcAmericanSamoa,
		dcAnguilla,
		dcAntarctica,
		dcAruba,
		dcBermuda,
		dcBritishIndianOceanTerritory,
		dcCaymanIslands,
		dcChristmasIsland,
		dcRepublicOfTheCongo,
		dcCookIslands,
		dcFalklandIslandsMalvinas,
		dcFrenchGuiana,
		dcFrenchPolynesia,
		dcFrenchSouthernTerritories,
		dcGibraltar,
		dcGuadeloupe,
		dcGuam,
		dcGuernsey,
		dcHongKong,
		dcJersey,
		dcKosovo,
		dcMacao,
		dcMartinique,
		dcMayotte,
		dcMontenegro,
		dcMontserrat,
		dcMyanmar,
		dcNewCaledonia,
		dcNorfolkIsland,
		dcNorthernMarianaIslands,
		dcPalestine,
		dcReunion,
		dcSaintHelena,
		dcSaintPierreAndMiquelon,
		dcSerbia,
		dcTaiwan,
		dcTokelau,
		dcVirginIslandsBritish,
		dcVirginIslandsUS,
		dcWesternSahara,
	}
	
	[Guid("2ABE431B-16C6-455B-A453-028B2A52ADE2")]
	public enum DynaMessage	{
		/// <summary>
		/// Values are explicit with gaps. dmLoadXMLFailed through dmNotSameConnection are 1030 to
		/// 1035, dmBusy is 1037, dmRestore and dmRefreshModules are 1041 and 1042, dmExit through
		/// dmExecuteAction are 1044 to 1046, and dmIsMessenger and dmExecuteAutoStartAction are
		/// 1052 and 1053. Numerically, all of these lie between dmFirst and dmLast.
		/// </summary>
		dmFirst = 1026,
		dmLoadXMLFailed = 1030,
		dmConnectionLost,
		dmNoUser,
		dmNoConnectionString,
		dmNotSameUser,
		dmNotSameConnection,
		dmBusy = 1037,
		dmRestore = 1041,
		dmRefreshModules,
		dmExit = 1044,
		dmConnected,
		dmExecuteAction,
		dmIsMessenger = 1052,
		dmExecuteAutoStartAction,
		dmLast = 1074,
		/// <summary>
		/// This run is 1084, 1085, 1086, which lies above dmLast at 1074.
		/// </summary>
		dmFirstInterProcessEvent = 1084,
		dmSXLUpdatedEvent,
		dmLastInterProcessEvent,
	}
	
	[Guid("5CD3C383-0136-41AC-B2EE-198E2E710D7C")]
	public enum EditionEnum	{
		/// <summary>
		/// Every non-zero value is a distinct power of two, so an OR of members can be split back
		/// into them. For example, eeDesigner | eeDashboard is 6. The enum has no Flags attribute,
		/// so ToString on a combined value such as 6 returns the number rather than member names.
		/// </summary>
		eeOther = 0,
		eeSystemManager = 1,
		eeDesigner = 2,
		eeDashboard = 4,
		eeAutomationManager = 8,
		eeAutomationManagerConfig = 16,
		eeOutlookAddin = 32,
		eeMessenger = 64,
		eeExcelAddIn = 128,
		eeDashboardThread = 256,
		eeTranslator = 512,
		eeAccounting = 1024,
		eeManufacturing = 2048,
	}
	
	[Guid("453D9D48-BD6E-4EB6-B5E6-164085CDCF3F")]
	public enum ErrorActionEnum	{
		eaaRetry,
		eaaIgnore,
		eaaAbort,
	}
	
	[Guid("9C8EF4FC-2719-4C15-9299-EDC66DF93EED")]
	public enum EventTypeEnum	{
		/// <summary>
		/// The first four values are single bits. etDebugTerminate is 9 and etDebugVerbose is 10,
		/// which equal etDebug | etError and etDebug | etWarning. A bitwise test against etDebug
		/// (8) is therefore true for all three of 8, 9 and 10.
		/// </summary>
		etError = 1,
		etWarning = 2,
		etInformation = 4,
		etDebug = 8,
		etDebugTerminate = 9,
		etDebugVerbose = 10,
	}
	
	[Guid("731D6005-A3AA-4548-BA5D-270B8A016A7F")]
	public enum ExecutionContextEnum	{
		ecNormal,
		ecNoRecord,
		ecLocked,
	}
	
	[Guid("C40BEDB9-FFC6-4E38-9AE6-7DAE7ABF1F1A")]
	public enum FallbackMethodEnum	{
		/// <summary>
		/// Members have no prefix. None is 0, so it is the default value.
		/// </summary>
		None,
		Simple,
		ParentCultures,
	}
	
	[Guid("E80C9D34-976D-46CB-9C0E-DF37881AD0FE")]
	public enum FetchRecordsInFilteredModeEnum	{
		fffmAsk,
		fffmAlways,
		fffmNever,
	}
	
	[Guid("ACB47340-3B01-43E3-9481-2EECFB1E8062")]
	public enum FormType	{
		ftMDIChild,
		ftMDIChildSizable,
		ftNormal,
		ftNormalSizable,
		ftMDIChildTool,
		ftMDIChildToolSizable,
	}
	
	[Guid("232CAD67-2316-4C90-83D6-50EBA470EC5E")]
	public enum HelpTopicType	{
		hftUserMaintenance,
		hftNotes,
		hftAttachments,
	}
	
	/// <summary>
	/// Unlike the other classes here, no TypeLibType attribute is applied. The Guid still serves as
	/// the class ID COM uses when the class is instantiated with new.
	/// </summary>
	[Guid("BACD88D2-EE50-4576-96D0-E5C76DE0A61A")]
	[ComImport()]
	[ClassInterface(ClassInterfaceType.None)]
	public class IActionClass : _IAction, IAction {

		// Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x60030009)]
		public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] LormeVio.CProperties Properties);
        /// <summary>
        /// Both parameters are optional. AutoCompleted defaults to false and is passed by
        /// reference, so the callee's value comes back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][DispId(0x6003000A)]
		public virtual extern bool ShowEditor([DefaultParameterValue(false), Optional, In, Out] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] LormeVio.CProperties Properties);
        /// <summary>
        /// Name is readable and writable through the COM object. Description and SupportedObjects
        /// are read-only, since they declare only a getter.
        /// </summary>
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        public virtual extern string Description { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        public virtual extern RalleRix.SupportedObjectsEnum SupportedObjects { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
	}
}
