/*
 * Maps readable names to numeric ids of localized texts and reads those texts from the shared
 * Core.Resources instance. Each lookup pairs an id with a project name that selects the resource
 * set: GetText(id) always uses Project, while the two-argument overload passes any name through.
 * The install path dialog, for example, shows GetText(Lang.InvalidPathChars) as its warning.
 */
namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// Numeric ids of localized text resources. The ids above TordezoProject are looked up in
	/// Project.
	/// </summary>
	internal static class Lang
	{
		/// <summary>
		/// Project name used by the one-argument GetText, and also passed to InitializeForm when
		/// the install path dialog loads.
		/// </summary>
		public const string Project = "Common";

        /// <summary>
        /// The constants are not in numeric order; only the number reaches the resource lookup, so
        /// renaming a constant changes nothing at runtime, while changing a number changes which
        /// text is shown.
        /// </summary>
        public const int AbstractRequired = 809;
        public const int AddingRecords = 1100;
        public const int AllFiles = 812;
        public const int AskOvewriteRecords = 1098;
        public const int AuthorRequired = 1057;
        public const int AutoTasks = 1246;
        public const int DataObjOutlooks = 1277;
        public const int CannotAddComponentOfSize = 1093;
        public const int Database = 818;
        public const int DetailsRequired = 810;
        public const int TordezoAddon = 811;
        public const int TordezoAutoTasks = 1247;
        public const int TordezoDataObjOutlooks = 1278;
        public const int TordezoLanguage = 1059;
        public const int TordezoPackage = 1086;
        public const int ExportedRecords = 813;
        public const int Finish = 1071;
        public const int FromFile = 1078;
        public const int FromInstalledLanguages = 1079;
        public const int FromInstalledAutoTasks = 1245;
        public const int FromInstalledDataObjOutlooks = 1276;
        public const int GlobalAddonsRepository = 817;
        public const int GlobalAutoTasksRepository = 1251;
        public const int GlobalDataObjOutlooksRepository = 1281;
        public const int Install = 799;
        public const int InstallationCompleted = 1085;
        public const int Installed = 814;
        public const int Installing = 1083;
        public const int ReInstall = 1290;
        public const int NoAction = 1291;
        public const int InvalidPathChars = 1099;
        public const int InvalidPackageDeveloper = 1092;
        public const int NameRequired = 808;
        public const int Next = 1070;
        public const int NotInstalled = 815;
        public const int NoProcessRequired = 1252;
        public const int PackageNotSigned = 1097;
        public const int PreparingDataObjects = 1101;
        public const int Previous = 1069;
        public const int Processing = 802;
        public const int Records = 805;
        public const int SelectPackageFromFile = 1090;
        public const int Success = 801;
        public const int Unassigned = 819;
        public const int Unavailable = 816;
        public const int Uninstall = 800;
        public const int Uninstalling = 1084;
        public const int Untitled = 806;
        public const int UrlRequired = 1058;
        public const int PackageSavedSuccessfully = 1189;
        public const int PartialInfoEntered = 1232;
        public const int VersionRequired = 807;
        public const int TordezoAPI = 1257;
        public const int TordezoAPIInfo = 1258;
        public const int TordezoAPIScripts = 1259;
        public const int FailedToLoadComponent = 1282;
        public const int ReinstallBinaryComponents = 1289;
        public const int SQLScript = 1300;

        /// <summary>
        /// The ids in the region below belong to this project. Read them with GetText(id,
        /// TordezoProject), because GetText(id) would look them up in Project instead.
        /// </summary>
        public const string TordezoProject = "Tordezo";

        #region Tordezo Resources List

        /// <summary>
        /// Worked example: GetText(Taxes, TordezoProject) becomes GetText(1896, "Tordezo") on the
        /// resources instance, whereas GetText(Taxes) would ask the "Common" set for 1896.
        /// </summary>
        public const int GeneralLedger = 2066;
        public const int Currencies = 5671;
        public const int PaymentMethods = 10568;
        public const int Payroll = 6181;
        public const int Taxes = 1896;
        public const int AddressFormats = 12466;
        public const int ShippingMethods = 11016;
        public const int Terms = 1911;
        public const int Warehouses = 5668;
        public const int TaxGroups = 2117;
        public const int TaxCodes = 5654;
        public const int PayCodes = 10093;
        public const int PayGroups = 6238;    

        #endregion

        /// <summary>
        /// Same as GetText(id, Project); the singleton is fetched again on every call, and nothing
        /// is cached here.
        /// </summary>
        public static string GetText(int id)
        {
            return Core.Resources.GetInstance().GetText(id, Project);
        }
        /// <summary>
        /// The project name is forwarded unchanged, so whether an unknown name or id resolves is
        /// decided entirely by the resources instance.
        /// </summary>
        public static string GetText(int id, string project)
        {
            return Core.Resources.GetInstance().GetText(id, project);
        }

	}
}
