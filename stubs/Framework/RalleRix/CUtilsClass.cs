// Framework stand-in: RalleRix.CUtils, the application utilities of the suite's core: objects
// created by class name, and the startup document (none: the stand-in's programs start from their
// command line, or from the document a launcher leaves in the startup information file).
using System;

namespace RalleRix
{
    public class CUtilsClass : CUtils
    {
        /// <summary>
        /// A new object of the loaded class whose ProgId, or else full name, is the class name;
        /// Nothing when no loaded assembly has it.
        /// </summary>
        public object CreateObject(string Class, string ServerName = "")
        {
            Type type = Tordezo.Stubs.Framework.ClassFactory.Find(Class);
            return type == null ? null : Activator.CreateInstance(type);
        }

        /// <summary>The country's name, from its member name: dcUnitedStates gives "United States".</summary>
        public string GetCountryDesc(DynaCountries Country, LormeVio.ICulture Culture = null)
        {
            return System.Text.RegularExpressions.Regex.Replace(Country.ToString().Substring(2), "(?<=[a-z])(?=[A-Z])", " ");
        }

        /// <summary>
        /// The text with its dynamic variables replaced: the stand-in's core defines none, so the
        /// text comes back as written (Nothing as empty).
        /// </summary>
        public string ParseDynamicString(string Value, StringFormatEnum StringFormat, EvmeVio.ISection Section, ref bool InvalidParse, LormeVio.CProperties Properties, bool Silent)
        {
            InvalidParse = false;
            return Value ?? "";
        }

        /// <summary>
        /// Whether the value is one of the data type: a date for the date types, a number for the
        /// numeric types (rounded to MaxDecimalPart decimals when asked); an empty value passes.
        /// </summary>
        public bool ValidateValue(ref object Value, EvmeVio.DataTypeEnum DataType, int MaxDecimalPart, bool IsFinalValue, bool RoundValueAsNeeded)
        {
            string text = Convert.ToString(Value);
            if (text == "") return true;
            switch (DataType)
            {
                case EvmeVio.DataTypeEnum.dtDate: case EvmeVio.DataTypeEnum.dtDateTime: case EvmeVio.DataTypeEnum.dtTime:
                    DateTime date;
                    return Value is DateTime || DateTime.TryParse(text, out date);
                case EvmeVio.DataTypeEnum.dtTinyInt: case EvmeVio.DataTypeEnum.dtSmallInt: case EvmeVio.DataTypeEnum.dtInteger:
                case EvmeVio.DataTypeEnum.dtBigInt: case EvmeVio.DataTypeEnum.dtIdentity: case EvmeVio.DataTypeEnum.dtNumeric:
                case EvmeVio.DataTypeEnum.dtMoney: case EvmeVio.DataTypeEnum.dtFloat: case EvmeVio.DataTypeEnum.dtReal:
                    double number;
                    if (!double.TryParse(text, out number)) return false;
                    if (RoundValueAsNeeded && MaxDecimalPart > 0) Value = Math.Round(number, MaxDecimalPart);
                    return true;
            }
            return true;
        }

        /// <summary>
        /// Writes the data to a serial port, the device's (COM n is the machine's n-th serial port:
        /// /dev/ttyS(n-1) on Unix), with settings "baud,parity,data bits,stop bits"; False when the
        /// port cannot be opened.
        /// </summary>
        public bool SendDataToSerialPort(short ComPort, string Data, string Settings = "19200,n,8,1")
        {
            string[] s = (Settings ?? "19200,n,8,1").Split(',');
            var parity = System.IO.Ports.Parity.None;
            switch (s[1].Trim().ToLowerInvariant())
            {
                case "e": parity = System.IO.Ports.Parity.Even; break;
                case "o": parity = System.IO.Ports.Parity.Odd; break;
                case "m": parity = System.IO.Ports.Parity.Mark; break;
                case "s": parity = System.IO.Ports.Parity.Space; break;
            }
            string name = Environment.OSVersion.Platform == PlatformID.Unix ? "/dev/ttyS" + (ComPort - 1) : "COM" + ComPort;
            try
            {
                using (var port = new System.IO.Ports.SerialPort(name, int.Parse(s[0]), parity, int.Parse(s[2]), s[3].Trim() == "2" ? System.IO.Ports.StopBits.Two : System.IO.Ports.StopBits.One))
                {
                    port.Open();
                    port.Write(Data);
                }
                return true;
            }
            catch (Exception e) when (e is System.IO.IOException || e is UnauthorizedAccessException || e is ArgumentException || e is InvalidOperationException)
            {
                return false;
            }
        }

        /// <summary>Whether the Ctrl key is down now.</summary>
        public bool KeyControlIsDown { get { return (System.Windows.Forms.Control.ModifierKeys & System.Windows.Forms.Keys.Control) != 0; } }
        /// <summary>Whether the Shift key is down now.</summary>
        public bool KeyShiftIsDown { get { return (System.Windows.Forms.Control.ModifierKeys & System.Windows.Forms.Keys.Shift) != 0; } }

        /// <summary>
        /// The startup (command) document a launcher left in the application's startup information
        /// file; Nothing when there is none, or while it is being rewritten.
        /// </summary>
        public MSXML2.IXMLDOMDocument2 GetStartupDocument(ref AutoStartActionEnum Action)
        {
            string file = new CAppObjectClass().Application.StartupInfo;
            try
            {
                if (!System.IO.File.Exists(file)) return null;
                var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
                return document.load(file) ? document : null;
            }
            catch (Exception e) when (e is System.IO.IOException || e is System.Xml.XmlException)
            {
                return null;
            }
        }

        /// <summary>Runs the Automation Manager's installer, beside the framework, to its end.</summary>
        public void InstallAutomationManager()
        {
            RunProgram("Tordezo.Automation.Manager.Install.exe");
        }

        /// <summary>Runs the Automation Manager's uninstaller (every instance), to its end.</summary>
        public void UninstallAutomationManager()
        {
            RunProgram("Tordezo.Automation.Manager.Uninstall.exe");
        }

        /// <summary>Runs the program to its end; one that ends in failure (exit code not 0) is reported as an error.</summary>
        static void RunProgram(string fileName)
        {
            string path = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(typeof(CUtilsClass).Assembly.Location), fileName);
            using (System.Diagnostics.Process process = System.Diagnostics.Process.Start(path))
            {
                process.WaitForExit();
                if (process.ExitCode != 0)
                    throw new InvalidOperationException(fileName + " ended with exit code " + process.ExitCode + ".");
            }
        }

        /// <summary>
        /// The System Manager, the suite's host program, is not here: the request to show the
        /// object's form is written to the standard output, one line, for whoever started the process.
        /// </summary>
        public bool ShowObjectInSystemManager(string ObjectID, EvmeVio.FormOpenModeEnum OpenMode = EvmeVio.FormOpenModeEnum.fomDefault, string Criteria = null, LormeVio.CProperties Properties = null, bool Wait = false)
        {
            Console.WriteLine("ShowObjectInSystemManager " + ObjectID + " " + OpenMode + " " + Criteria);
            return true;
        }

        /// <summary>
        /// The System Manager is not here: the request to start it is written to the standard
        /// output, one line with its communication document, for whoever started the process.
        /// </summary>
        public void LaunchSystemManager(AutoStartActionEnum Action = AutoStartActionEnum.asaNone, MSXML2.IXMLDOMDocument2 CommunicationDocument = null, bool ForceNewProcess = false, bool Wait = false)
        {
            Console.WriteLine("LaunchSystemManager " + Action + " " + (CommunicationDocument == null ? "" : CommunicationDocument.xml));
        }

        /// <summary>
        /// The document that hands the open company to another of the suite's programs, as their
        /// AutoConnect reads it: the working folder, and the company's ID, connection string and user.
        /// </summary>
        public MSXML2.IXMLDOMDocument2 CreateCommunicationDocument(LormeVio.CProperties Properties = null)
        {
            CApplication application = new CAppObjectClass().Application;
            var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
            MSXML2.IXMLDOMElement root = document.createElement("Root");
            root.setAttribute("Config", application.Path);
            MSXML2.IXMLDOMElement database = document.createElement("Database");
            database.setAttribute("ID", application.Database.DatabaseID);
            database.setAttribute("ConnectionString", application.Database.GetConnectionInfo());
            database.setAttribute("UserName", application.Security.CurrentUser.UserName);
            root.appendChild(database);
            document.appendChild(root);
            return document;
        }

        /// <summary>
        /// The suite's help viewer is the host's and its help file is not here: the request for the
        /// topic is written to the standard output, one line, for whoever started the process.
        /// </summary>
        public void ShowHelp(int HelpContextID = 0)
        {
            Console.WriteLine("ShowHelp " + HelpContextID);
        }

        /// <summary>A new, empty MSXML document (the framework's DOM over System.Xml).</summary>
        public MSXML2.IXMLDOMDocument2 CreateXMLDocument(bool UseNewParser = true, bool SetXPathSelectionLanguage = false)
        {
            var document = new Tordezo.Stubs.Framework.XMLDOMDocument();
            if (SetXPathSelectionLanguage)
                document.setProperty("SelectionLanguage", "XPath");
            return document;
        }

        /// <summary>
        /// Whether a value of the source type (and length) fits a member of the destination type:
        /// text fits a text member up to its length (0: no limit), a type fits itself.
        /// </summary>
        public bool ValidateDataTypes(EvmeVio.DataTypeEnum SourceDataType, int SourceMaxLen, EvmeVio.DataTypeEnum DestinationDataType, int DestinationMaxLen)
        {
            bool sourceText = SourceDataType == EvmeVio.DataTypeEnum.dtVarchar;
            bool destinationText = DestinationDataType == EvmeVio.DataTypeEnum.dtVarchar;
            if (sourceText && destinationText)
                return DestinationMaxLen <= 0 || SourceMaxLen <= DestinationMaxLen;
            return SourceDataType == DestinationDataType;
        }

        /// <summary>
        /// The open (or save) file dialog for the files of the type, starting in InitDir: True with
        /// the chosen file in Filename, False when cancelled.
        /// </summary>
        public bool ShowOpen(int OwnerhWnd, ref string Filename, EvmeVio.FileType FileType, bool SaveDialog, string InitDir)
        {
            string filter;
            switch (FileType)
            {
                case EvmeVio.FileType.ftLanguage: filter = "Language files (*.sxl;*.dlr)|*.sxl;*.dlr"; break;
                case EvmeVio.FileType.ftSXLLanguage: filter = "Language add-ons (*.sxl)|*.sxl"; break;
                case EvmeVio.FileType.ftDLRLanguage: filter = "Personalized languages (*.dlr)|*.dlr"; break;
                case EvmeVio.FileType.ftText: filter = "Text files (*.txt)|*.txt"; break;
                default: filter = "All files (*.*)|*.*"; break;
            }
            using (System.Windows.Forms.FileDialog dialog = SaveDialog ? (System.Windows.Forms.FileDialog)new System.Windows.Forms.SaveFileDialog() : new System.Windows.Forms.OpenFileDialog())
            {
                dialog.Filter = filter;
                dialog.FileName = Filename ?? "";
                dialog.InitialDirectory = InitDir ?? "";
                if (dialog.ShowDialog(System.Windows.Forms.Control.FromHandle(new IntPtr(OwnerhWnd))) != System.Windows.Forms.DialogResult.OK)
                    return false;
                Filename = dialog.FileName;
                return true;
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::RalleRix._CUtils.DisplayExtendedProgress(global::VBA.Collection Actions, global::System.String Caption) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ExecuteActions(global::VBA.Collection Actions, global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CUtils.GetStepsCount(global::VBA.Collection Actions, ref global::System.Boolean ErrorOccured) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ComputeProgressValueEx(global::System.Int32 InputValue, ref global::System.Int32 StepsCount, ref global::System.Int32 CurrentStep, ref global::System.Int32 SubStepsCount, ref global::System.Int32 ZeroCrossCount, global::System.Int32 OriginalProgressUIValue, ref global::System.Int32 NewValue, global::System.String s) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.ClearXMLAttributes(global::MSXML2.IXMLDOMNamedNodeMap Attributes) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.RemoveXMLElement(global::MSXML2.IXMLDOMElement Element, global::System.String Name) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::RalleRix._CUtils.GetXMLElementFromXMLString(global::System.String XML) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.Boolean2Textual(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.SaveWindowSettings(ref global::System.Object Form, global::System.String RegKey) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.HasSavedWindowSettings(global::System.String RegKey) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.RestoreWindowSettings(ref global::System.Object Form, global::System.String RegKey, global::System.Int32 InitialHeight, global::System.Int32 InitialWidth) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.CenterSplashScreen(global::System.Object Form, global::System.String ReferenceFormSection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.SaveGridSettings(global::System.Object Grid, global::System.String RegKey) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.RestoreGridSettings(global::System.Object Grid, global::System.String RegKey, global::System.Boolean TranslateGrid) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.ShowGridPopupMenu(global::System.Object Grid, global::System.Single X, global::System.Single Y) { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::RalleRix._CUtils.SerializeProperties(ref global::MSXML2.IXMLDOMElement Element, ref global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.DeserializeProperties(ref global::MSXML2.IXMLDOMElement Element, ref global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetDefaultEmailFrom() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.SendEmail(global::System.String MailFrom, global::System.String MailTo, global::System.String Subject, global::System.String Message, global::System.String MailCC, global::System.String MailBCC, ref global::System.Boolean HTMLMessage, global::System.Boolean IgnoreErrors, global::System.String Attachments) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetABShortcut(global::System.Int16 KeyCode, global::System.Int16 Shift) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetABShortcutValue(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.InitForm(global::System.Object Form, global::System.String ResourceName, global::RalleRix.DataLocationEnum DataLocation, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.InitUserControl(global::System.Object Controls, global::System.String ResourceName, global::RalleRix.DataLocationEnum DataLocation) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.FixControls(global::System.Object Controls) { throw new global::System.NotImplementedException(); }
        global::System.String[] global::RalleRix._CUtils.GetStringArray(ref global::System.Object[] Values) { throw new global::System.NotImplementedException(); }
        global::System.String[] global::RalleRix._CUtils.GetStringArrayFromCollection(global::VBA.Collection Values) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.AddControlLicenses(ref global::VBRUN.Licenses Value) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.ShowProEditionFeatures() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ValidateNumericValue(ref global::System.Object Value, global::System.Int32 MaxIntegerPart, global::System.Int32 MaxDecimalPart, global::System.Boolean IsFinalValue, global::System.Boolean IsCurrencyDataType, ref global::System.Boolean RoundValueAsNeeded) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CUtils.ConvertUSDecimalToCurrentLocaleDecimal(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.AssignValue(ref global::System.Object InValue, ref global::System.Object OutValue) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetSQLSafeString(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetSQLSafeStringLike(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CUtils.GetSQLSafeBoolean(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.SetMDIBackground(global::System.Object Form) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.StartDynaUpdater(global::System.Int32 hwnd, global::System.Boolean ForceConfig, ref global::System.Boolean Advertise) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.StartTordezoUpdater(ref global::System.Boolean SilentMode) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetNextConfigFolder(global::System.String Path) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.UpdateUsageData(global::EvmeVio.DynaObjectType ObjectType, global::System.String ID) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetEditionDescription(global::RalleRix.EditionEnum Edition) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ExecuteExclusive(global::LormeVio.ISyncAction Action, global::System.Boolean Transactional) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.IsUserLoggedOnRemotely(global::System.String UserName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.BlockUser(global::System.String UserName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.BlockUsers(ref global::VBA.Collection UsersToUnBlock, global::System.Boolean Wait, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.RestoreUsersBlockStatus(ref global::VBA.Collection UsersToUnBlock, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ValidateRegionalSettings(global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.ShowEasterEgg() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.SetLabelAsLink(global::System.Object Control, global::System.Boolean AutoSize) { throw new global::System.NotImplementedException(); }
        global::stdole.StdPicture global::RalleRix._CUtils.GetHandCursor() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.SetLinkAsLabel(global::System.Object Control) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CUtils.Evaluate(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetSystemManagerFileName() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.AddToRunOnce(global::RalleRix.AutoStartActionEnum AutoStartAction, global::System.String Application, global::System.String Parameters) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.IsRunOnceConfigured(global::RalleRix.AutoStartActionEnum AutoStartAction) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.IsMessengerAvailable() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.IsDashboardAvailable() { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CUtils.CreateControl(ref global::System.Object Controls, global::System.String ProgID, global::System.String Name, ref global::System.Object Container) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetVersionedProgID(global::System.String ProgID) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.ShowMessengerHistory() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetObjectTypeName(global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.IsMessengerRunning() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetXMLDataType(global::EvmeVio.DataTypeEnum DataType) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.RunMessenger() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CUtils.RunTranslator() { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CUtils.GetWindowProp(global::System.Int32 hwnd, global::System.String Prop) { throw new global::System.NotImplementedException(); }
        global::RalleRix.IAction global::RalleRix._CUtils.GetGlobalAction(global::System.String ID) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CProperties global::RalleRix._CUtils.GetCountriesList() { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CUtils.GetCountryDescId(global::RalleRix.DynaCountries Country) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetCountryCode(global::RalleRix.DynaCountries Country) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CUtils.SyncViewsMetaData(global::System.Boolean SyncVersionOnly) { throw new global::System.NotImplementedException(); }
        global::RalleRix.ISyncActionProvider global::RalleRix._CUtils.UpdateDatabaseActions(global::System.Int32 SystemDBVersion, global::System.Int32 SystemObjectsVersion, global::System.Boolean DatabaseCreation, global::System.Boolean UpdateSystemDB, global::System.Boolean UpdateSystemObjects, global::System.Boolean UpdateDashboardSystemLayouts) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetRedirectURL(global::System.String PageName, global::System.Boolean UseHTTPS, ref global::System.String Parameters) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetOnlineLang() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CUtils.GetOnlineBaseCultureValue() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
