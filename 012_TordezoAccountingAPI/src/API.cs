/*
 * Lets an outside COM caller start the Tordezo framework, open a database connection, and run a
 * stored script looked up by key. Every public operation first calls Initialize, which starts the
 * framework at most once and raises the success or failure event. The connection methods turn the
 * optional user name, password and user type into login info for OpenDatabase. ProcessAPI needs an
 * open connection. It reads the encrypted script record for the key, has ScriptHandler decode and
 * verify it, and runs the script with the caller's parameters plus the application objects. COM
 * objects created along the way are released in finally blocks.
 */
using System;
using System.IO;
using System.Reflection;
using Registry = Microsoft.Win32.Registry;
using Application = Tordezo.Foundation.Application;
using UserTypeEnum = RalleRix.UserTypeEnum;
using System.Runtime.InteropServices;
using Tordezo.Foundation;
using Tordezo.Foundation.Security;
using SydeTor;
using SysaFen;
using LormeVio;
using NorriTo;
using RalleRix;
using EvmeVio;
using ValraTro;
using GarnoVo;
using MSXML2;

namespace Tordezo.Accounting.API
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("92C3AFFC-2EAA-4efc-B8E0-D82678C25B1C")] // Warning: do not change
    [ProgId("Tordezo.Accounting.API.11")]              // Warning: do not change
    [ComSourceInterfaces(typeof(IAPIEvents))]
    [ComVisible(true)]
    public partial class API : IAPI, IDisposable
    {
        /// <summary>
        /// Key of the data object that holds the API script records; ProcessAPI throws
        /// InvalidAPIAddinException when no data object exists under it.
        /// </summary>
        private const string APIDataObjectKey = "{1219AC89-7A42-4148-B91C-B5140ED52978}";
        private const int CATALOG_VERSION     = 18;
        #region events
        public delegate void OnInitializationSuccessDelegate();
        public delegate void OnInitializationFailureDelegate();

        /// <summary>
        /// Raised only by a call to Initialize that actually has to start the framework; a call
        /// that finds it already initialized raises neither event.
        /// </summary>
        public event OnInitializationSuccessDelegate OnInitializationSuccess;
        public event OnInitializationFailureDelegate OnInitializationFailure;
        #endregion events

        #region member variables
        /// <summary>
        /// Set by the constructor to the assembly folder, or to the registry install folder when
        /// that value is present and not blank; readable and replaceable through ConfigPath.
        /// </summary>
        string            _configPath  = null;
        /// <summary>
        /// Created on first use by PhoenixApplication and released in Dispose.
        /// </summary>
        CPhoenixApp       _phoenixApp  = null;

        /// <summary>
        /// When non-empty, the connection methods build a CLoginInfo from this, _password and
        /// _usertype; when empty they pass null login info.
        /// </summary>
        string            _username    = string.Empty;
        string            _password    = string.Empty;

        UserTypeEnum      _usertype    = UserTypeEnum.utTordezo;
        IEventHandler _frameworkEventHandler;
        #endregion member variables

        #region construction
        /// <summary>
        /// Resolves the config path in two steps, and a usable registry value wins over the
        /// assembly folder.
        /// </summary>
        public API()
        {
            // A failure to read the assembly location is swallowed, leaving _configPath null
            // unless the registry supplies a value.
            try
            {
                _configPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
            }
            catch {}
        
            // Registry.GetValue returns null when the key is missing and the empty-string default
            // when only the value is missing; both cases, and whitespace-only values, keep the
            // assembly folder.
            object result = Registry.GetValue(@"HKEY_CURRENT_USER\Software\Tordezo Technologies, Inc\Tordezo 11","InstallFolder",string.Empty);
            if (result != null && !string.IsNullOrEmpty(result.ToString().Trim()))
                _configPath = result.ToString();
        }
        #endregion construction

        #region public interface
        /// <summary>
        /// True only when the framework is already initialized and a connection object exists;
        /// unlike the open methods it never starts the framework itself.
        /// </summary>
        public bool Connected
        {
            get { return Initialized && Application.Database.Connection != null; }
        }
        /// <summary>
        /// Returns false rather than throwing when the framework cannot start, unlike ProcessAPI
        /// and the refresh methods.
        /// </summary>
        public bool OpenConnection(DBMSEnum            dbms,
                                   string              server,
                                   string              database,
                                   string              userID,
                                   string              password,
                                   NetworkProtocolEnum networkProtocol)
        {
            if (!Initialize())
                return false;

            // loginInfo goes to OpenDatabase by ref, so the finally releases whatever object the
            // variable holds after the call.
            CLoginInfo loginInfo = null;
            if (!string.IsNullOrEmpty(_username))
                loginInfo = CreateLoginInfo();
            try
            {
                // Unlike OpenConnectionString, this passes the explicit server settings with an
                // empty connection string and the caller's DBMS.
                return Application.Database.DatabaseObject.OpenDatabase(server, database, userID, password, ref networkProtocol, 30, string.Empty, ref loginInfo, SelectCompanyOptionEnum.scoSkip, dbms);
            }
            finally
            {
                if (loginInfo != null && Marshal.IsComObject(loginInfo))
                    Marshal.ReleaseComObject(loginInfo);
            }
        }
        public bool OpenConnectionString(string connectionString)
        {
            if (!Initialize())
                return false;

            // The caller's string goes to the same OpenDatabase call, with empty server, database
            // and credential arguments, TCP/IP as the protocol and DBMSEnum.deUndefined as the
            // DBMS.
            NetworkProtocolEnum networkProtocol = NetworkProtocolEnum.npeTCPIP;
            string              server    = string.Empty;
            string              database  = string.Empty;
            string              userName  = string.Empty;
            string              password  = string.Empty;
            CLoginInfo          loginInfo = null;

            if (!string.IsNullOrEmpty(_username))
                loginInfo = CreateLoginInfo();
            try
            {
                return Application.Database.DatabaseObject.OpenDatabase(server, database, userName, password, ref networkProtocol, 30, connectionString, ref loginInfo, SelectCompanyOptionEnum.scoSkip, DBMSEnum.deUndefined);
            }
            finally
            {
                if (loginInfo != null && Marshal.IsComObject(loginInfo))
                    Marshal.ReleaseComObject(loginInfo);
            }
        }
        public bool OpenDBMSDatabaseSelector(DBMSEnum dbms)
        {
            if (!Initialize())
                return false;

            CDBManagement dbManagement = null;
            try
            {
                // The management object is registered with the application database before
                // GetConnectionString is asked for a string for the chosen DBMS.
                dbManagement = new CDBManagement();
                Application.AppObject.Database.SetDBManagementInfo(dbManagement);

                string          server          = string.Empty;
                string          database        = string.Empty;
                string          userID          = string.Empty;
                string          password        = string.Empty;
                NetworkProtocolEnum networkProtocol = NetworkProtocolEnum.npeTCPIP;
                string          connectionString = dbManagement.GetConnectionString(dbms, ref server, ref database, ref userID, ref password, ref networkProtocol, false);
                // An empty or null result returns false without opening a connection.
                if (string.IsNullOrEmpty(connectionString))
                    return false;

                // OpenConnectionString calls Initialize again; that call returns true at once
                // because the framework is already up.
                return OpenConnectionString(connectionString);
            }
            finally
            {
                if (dbManagement != null && Marshal.IsComObject(dbManagement))
                    Marshal.ReleaseComObject(dbManagement);
            }
        }
        /// <summary>
        /// The application's own SelectDatabase handles both the choice and the opening of the
        /// database.
        /// </summary>
        public bool OpenGeneralDatabaseSelector()
        {
            if (!Initialize())
                return false;

            return Application.AppObject.Database.SelectDatabase(30, false);
        }
        /// <summary>
        /// Does not check Initialized first; with no open connection it does nothing.
        /// </summary>
        public void CloseConnection()
        {
            if (Application.Database.Connection != null)
                Application.Database.CloseDatabase();
        }
        /// <summary>
        /// Releases only the cached Phoenix application object; an open connection is left open, so
        /// call CloseConnection for that.
        /// </summary>
        public void Dispose()
        {
            if (_phoenixApp != null && Marshal.IsComObject(_phoenixApp))
                Marshal.ReleaseComObject(_phoenixApp);
        }
        /// <summary>
        /// The explicit IDisposable member forwards to the public Dispose, so using blocks and COM
        /// clients share one path.
        /// </summary>
        void IDisposable.Dispose()
        {
            Dispose();
        }
        /// <summary>
        /// Runs the script stored under key and returns its success flag; the script's result comes
        /// back through returnValue.
        /// </summary>
        public bool ProcessAPI(string key, string data, ref string returnValue, CParameters parameters)
        {
            CDataObject dataObject = null;
            ISection     section = null;
            // Cleared first, so a caller sees null whenever a later step throws.
            returnValue = null;
            bool runScript = false;
            try
            {
                // Here failures are exceptions: framework not started, no connection, add-in data
                // object or section missing, unknown key.
                if (!Initialize())
                    throw new FrameworkNotInitializedException();

                if (!Connected)
                    throw new ConnectionNotInitializedException();

                dataObject = Application.BusinessObjectsUtils.GetDataObject(APIDataObjectKey);

                if (dataObject == null)
                    throw new InvalidAPIAddinException();

                // A missing section is reported the same way as a missing data object.
                section = dataObject.Sections[(object)"x278344156_API"];
                if (section == null)
                    throw new InvalidAPIAddinException();

                // Single quotes in key are doubled so it stays one SQL literal: key a'b gives the
                // filter IDKey='a''b', and a null key filters on IDKey=''.
                if (section.DataSet.OpenObject(OpenModeEnum.omReadOnly, "IDKey='" + (key ?? string.Empty).Replace("'", "''") + "'", 0, (string)null, 0, null, true))
                {
                    // An open that succeeds but returns no rows means the key does not exist,
                    // reported like a failed open.
                    if (section.DataSet.EOF)
                        throw new InvalidAPIKeyException();

                    if (section.Members[(object)"ScriptData"] == null)
                        throw new InvalidAPIAddinException();

                    // ScriptData holds the Base64 text of the encrypted record that
                    // ScriptHandler.Load decodes and verifies.
                    runScript = RunScript((string)section.Members[(object)"ScriptData"].Value.CurrentValue, data, ref returnValue, parameters);
                }
                else
                    throw new InvalidAPIKeyException();
            }
            catch
            {
                throw;
            }
            finally
            {
                // The data set is closed before the section and data object are released, whether
                // the script ran or threw.
                if (section != null)
                    section.DataSet.CloseObject();

                if (section != null && Marshal.IsComObject(section))
                    Marshal.ReleaseComObject(section);

                if (dataObject != null && Marshal.IsComObject(dataObject))
                    Marshal.ReleaseComObject(dataObject);
            }
            return runScript;
        }
        /// <summary>
        /// Requires an initialized framework and an open connection, throwing otherwise, then
        /// refreshes the application's modules.
        /// </summary>
        public bool RefreshCatalog()
        {
            if (!Initialize())
                throw new FrameworkNotInitializedException();

            if (!Connected)
                throw new ConnectionNotInitializedException();

            return Application.Modules.Refresh();
        }
        /// <summary>
        /// Same checks as RefreshCatalog, followed by the same Modules.Refresh call.
        /// </summary>
        public bool RefreshModules()
        {
            if (!Initialize())
                throw new FrameworkNotInitializedException();

            if (!Connected)
                throw new ConnectionNotInitializedException();

            return Application.Modules.Refresh();
        }
        #endregion public interface

        #region runtime
        /// <summary>
        /// Decodes and verifies the stored record, then runs its script as a CScript action named
        /// API, passing Data, Application and PhoenixApplication inside the Params property.
        /// </summary>
        bool RunScript(string storedData, string data, ref string returnValue, CParameters parameters)
        {
            bool          success       = false;
            CProperties  properties    = null;
            ScriptHandler handler       = new ScriptHandler();

            // Load returns false for empty data, for a root other than ScriptData, or for a failed
            // hash check; each of these surfaces as "No script to run".
            if (handler.Load(storedData))
            {
                 string      decryptedData = handler.GetScript();
                // A verified record can still hold no Script element or an empty one, hence this
                // second check.
                if (string.IsNullOrEmpty(decryptedData))
                    throw new ScriptErrorException("No script to run");

                CScript  script    = new CScript();
                IAction  action    = (IAction) script;
                CParameter parameter = null;

                script.Script    = decryptedData;
                action.Name       = "API";

                try
                {
                    // A null parameter set is replaced by a new one, so callers may pass null.
                    if (parameters == null)
                        parameters = new CParameters();

                    // Existing Data, Application and PhoenixApplication entries are overwritten
                    // rather than added again, so a reused CParameters keeps one of each.
                    if (parameters["Data"] == null)
                        parameters.AddParameter("Data", data);
                    else
                        parameters["Data"].let_Value(data);

                    if (parameters["Application"] == null)
                        parameters.AddParameter("Application", null);

                    parameter            = parameters["Application"];
                    parameter.DataType   = VBA.VbVarType.vbObject;
                    parameter.Value      = Application.AppObject;

                    if (parameters["PhoenixApplication"] == null)
                        parameters.AddParameter("PhoenixApplication", null);

                    parameter            = parameters["PhoenixApplication"];
                    parameter.DataType   = VBA.VbVarType.vbObject;
                    parameter.Value = PhoenixApplication;
                    parameter        = null;

                    properties = new CProperties();
                    properties.SetProperty("Params", parameters);

                    // After Execute, the script's ReturnValue is converted to a string, and a null
                    // value becomes an empty string.
                    success     = action.Execute(properties);
                    returnValue = Convert.ToString(script.ReturnValue);
                }
                catch(Exception ex)
                {
                    // Any failure while building parameters or executing is rethrown as
                    // ScriptErrorException carrying the original message.
                    throw new ScriptErrorException(ex.Message);
                }
                finally
                {
                    if (properties != null && Marshal.IsComObject(properties))
                        Marshal.ReleaseComObject(properties);
                    
                    if (action != null && Marshal.IsComObject(action))
                        Marshal.ReleaseComObject(action);

                    if (script != null && Marshal.IsComObject(script))
                        Marshal.ReleaseComObject(script);
                }
                return success;
            }
            else
                throw new ScriptErrorException("No script to run");
        }
        #endregion runtime

        public string ConfigPath
        {
            get { return this._configPath; }
            set { this._configPath = value; }
        }

        /// <summary>
        /// The getter asks the running application for its event handler on every read.
        /// </summary>
        public IEventHandler FrameworkEventHandler
        {
            get{ return Tordezo.Foundation.Instances.Application.AppObject.get_EventHandler(); }
            set { _frameworkEventHandler=value; }
        }


        #region helpers
        /// <summary>
        /// Once Initialized is true, later calls return true without raising events; a call that
        /// has to start the framework raises the success or failure event to match the outcome.
        /// </summary>
        bool                Initialize()
        {
            if (Initialized)
                return true;

            if (InitializeFramework(0))
            {
                if (OnInitializationSuccess != null)
                    OnInitializationSuccess();
                return true;
            }
            else
            {
                if (OnInitializationFailure != null)
                    OnInitializationFailure();
                return false;
            }
        }
        /// <summary>
        /// Obtained from a new CPhoenixAppObject on first use and cached; RunScript hands it to
        /// every script, and Dispose releases it.
        /// </summary>
        CPhoenixApp        PhoenixApplication
        {
            get
            {
                if (_phoenixApp == null)
                    _phoenixApp = (new CPhoenixAppObject()).PhoenixApplication;
                return _phoenixApp;
            }
        }
        /// <summary>
        /// PasswordIsHashed is false because _password holds the text exactly as the caller set it
        /// through Password.
        /// </summary>
        CLoginInfo          CreateLoginInfo()
        {
            CLoginInfo loginInfo = new CLoginInfo();
                       loginInfo.UserType = _usertype;
                       loginInfo.UserName = _username;
                       loginInfo.PasswordIsHashed = false;
                       loginInfo.Password = _password;
            return loginInfo;
        }
        /// <summary>
        /// Reads the flag from the application object instead of keeping one in this class.
        /// </summary>
        bool               Initialized
        {
            get { return Application.AppObject.IsFrameworkInitialized; }
        }
        #endregion helpers

        #region public interface extensions
        /// <summary>
        /// Setting a non-empty name makes the connection methods send login info built from
        /// UserName, Password and UserType, so set these before opening a connection.
        /// </summary>
        public string       UserName
        {
            get { return _username; }
            set { _username = value; }
        }
        /// <summary>
        /// Kept as plain text and passed unhashed; see CreateLoginInfo.
        /// </summary>
        public string       Password
        {
            get { return _password; }
            set { _password = value; }
        }
        public UserTypeEnum UserType
        {
            get { return _usertype; }
            set { _usertype = value; }
        }
        public string       ConnectionString
        {
            get
            {
                // The connection is read only once the framework is initialized and a database
                // is open; otherwise an empty string is returned.
                if (Initialized && Application.AppObject.Database.Connection != null)
                    return Application.AppObject.Database.Connection.ConnectionString;
                return string.Empty;
            }
        }
        #endregion public interface extensions



    }
}
