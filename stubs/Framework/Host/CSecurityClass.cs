// Framework stand-in: the security of the suite (LormeVio.CSecurity) over the users of DynaUsers
// and the permissions of DynaUsersPermissions. A database with no user yet is opened by the
// built-in administrator; otherwise the user must exist with the password whose hash
// (NorriTo.CHash) is stored. Administrators (the built-in user, or a user granted
// PERMISSION_POWER_USER) pass every check.
using System;
using System.Data;

namespace Tordezo.Stubs.Framework
{
    public class CSecurityClass : LormeVio.CSecurity
    {
        public const string BuiltInAdministratorGUID = "{3F2504E0-4F89-11D3-9A0C-0305E82C3301}";
        public string DEFAULT_USER_GUID { get { return BuiltInAdministratorGUID; } }
        public string PERMISSION_POWER_USER { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A01}"; } }
        public string PERMISSION_LOGIN_GUID { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A02}"; } }
        public string PERMISSION_MESSENGER_BROADCAST_GUID { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A03}"; } }
        public string PERMISSION_CREATE_DASHBOARD_PERSONAL_LAYOUT_GUID { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A04}"; } }
        public string PERMISSION_CREATE_DASHBOARD_GROUP_LAYOUT_GUID { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A05}"; } }
        public string PERMISSION_CREATE_DASHBOARD_FREE_QUERIESGUID { get { return "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A06}"; } }

        readonly CApplicationClass _application;
        CUserClass _currentUser;

        internal CSecurityClass(CApplicationClass application)
        {
            _application = application;
        }

        CConnectionClass Connection { get { return (CConnectionClass)_application.Database.Connection; } }

        public RalleRix.CUser CurrentUser { get { return _currentUser; } }

        public int UserCount
        {
            get { return Convert.ToInt32(Connection.Scalar("SELECT COUNT(*) FROM DynaUsers")); }
        }

        /// <summary>
        /// Logs the user of the login information in on the open database; False, with nobody
        /// logged in, for an unknown user or a wrong password.
        /// </summary>
        internal bool Login(RalleRix.CLoginInfo loginInfo)
        {
            _currentUser = null;
            if (UserCount == 0)
            {
                _currentUser = new CUserClass(BuiltInAdministratorGUID, "Administrator", "Administrator", "", RalleRix.UserTypeEnum.utBuiltIn);
                return true;
            }
            DataTable users = Connection.Fill("SELECT UserGUID, UserName, DisplayName, Email, Password, UserType FROM DynaUsers WHERE UserName = ?", -1, loginInfo.UserName);
            if (users.Rows.Count == 0)
                return false;
            DataRow user = users.Rows[0];
            byte[] stored = user["Password"] as byte[] ?? new byte[0];
            byte[] given = loginInfo.PasswordIsHashed ? FromHex(loginInfo.Password) : new NorriTo.CHashClass().HashText(loginInfo.Password ?? "");
            if (stored.Length > 0 && !Equal(stored, given))
                return false;
            _currentUser = new CUserClass(user["UserGUID"].ToString(), user["UserName"].ToString(), user["DisplayName"] as string, user["Email"] as string,
                (RalleRix.UserTypeEnum)(user["UserType"] is DBNull ? (int)RalleRix.UserTypeEnum.utTordezo : Convert.ToInt32(user["UserType"])));
            return true;
        }

        internal void Logout()
        {
            _currentUser = null;
        }

        static byte[] FromHex(string hex)
        {
            hex = hex ?? "";
            var bytes = new byte[hex.Length / 2];
            for (int i = 0; i < bytes.Length; i++)
                bytes[i] = Convert.ToByte(hex.Substring(2 * i, 2), 16);
            return bytes;
        }

        static bool Equal(byte[] a, byte[] b)
        {
            if (a.Length != b.Length) return false;
            for (int i = 0; i < a.Length; i++)
                if (a[i] != b[i]) return false;
            return true;
        }

        /// <summary>The permission value granted to the user, Nothing when none is stored.</summary>
        bool? Granted(string userGuid, string permissionGuid, string securableObjectGuid)
        {
            object value = Connection.Scalar("SELECT PermissionValue FROM DynaUsersPermissions WHERE UserGUID = ? AND PermissionGUID = ? AND ISNULL(SecurableObjectGUID, '') = ?",
                userGuid, permissionGuid, securableObjectGuid ?? "");
            return value == null || value is DBNull ? (bool?)null : Convert.ToBoolean(value);
        }

        /// <summary>-1 (True) for an administrator, 0 otherwise.</summary>
        public int IsAdministrator()
        {
            if (_currentUser == null) return 0;
            if (_currentUser.UserType == RalleRix.UserTypeEnum.utBuiltIn) return -1;
            return Granted(_currentUser.GUID, PERMISSION_POWER_USER, "") == true ? -1 : 0;
        }

        /// <summary>
        /// True when the user (the current one when UserGUID is empty) holds the system permission.
        /// </summary>
        public bool CheckSystemAccess(string PermissionGUID, string UserGUID = "")
        {
            if (string.IsNullOrEmpty(UserGUID))
            {
                if (_currentUser == null) return false;
                if (IsAdministrator() != 0) return true;
                UserGUID = _currentUser.GUID;
            }
            return Granted(UserGUID, PermissionGUID, "") == true;
        }

        public void SetSystemAccess(string PermissionGUID, bool Value, string UserGUID)
        {
            if (Connection.NonQuery("UPDATE DynaUsersPermissions SET PermissionValue = ? WHERE UserGUID = ? AND PermissionGUID = ? AND ISNULL(SecurableObjectGUID, '') = ''", Value, UserGUID, PermissionGUID) == 0)
                Connection.NonQuery("INSERT INTO DynaUsersPermissions (UserGUID, PermissionGUID, PermissionValue) VALUES (?, ?, ?)", UserGUID, PermissionGUID, Value);
        }

        /// <summary>
        /// True when the current user may use the permission on an object: administrators always,
        /// others when it is granted to them for the object's permissions.
        /// </summary>
        public bool CheckAccess(EvmeVio.IPermissions Permissions, string PermissionGUID, object Context)
        {
            if (_currentUser == null) return false;
            if (IsAdministrator() != 0) return true;
            return Granted(_currentUser.GUID, PermissionGUID, "") == true;
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
