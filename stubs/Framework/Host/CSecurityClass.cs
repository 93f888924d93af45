// Framework stand-in: the security of the suite (LormeVio.CSecurity) over the users of DynaUsers
// and the permissions of DynaUsersPermissions. A database with no user yet is opened by the
// built-in administrator; otherwise the user must exist with the password stored as the Security
// Center (009) writes it: the hash (NorriTo.CHash) of the upper-cased password encrypted
// (NorriTo.CEncrypt) with the upper-cased user name. Administrators (the built-in user, or a
// user granted PERMISSION_POWER_USER) pass every check.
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
        /// logged in, for an unknown user, a wrong password or a user denied "Log in".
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
            byte[] given = loginInfo.PasswordIsHashed ? FromHex(loginInfo.Password)
                : new NorriTo.CHashClass().HashText(new NorriTo.CEncryptClass().EncryptData((loginInfo.Password ?? "").ToUpper(), loginInfo.UserName.ToUpper(), false, true));
            if (stored.Length > 0 && !Equal(stored, given))
                return false;
            var candidate = new CUserClass(user["UserGUID"].ToString(), user["UserName"].ToString(), user["DisplayName"] as string, user["Email"] as string,
                (RalleRix.UserTypeEnum)(user["UserType"] is DBNull ? (int)RalleRix.UserTypeEnum.utTordezo : Convert.ToInt32(user["UserType"])));
            if (!candidate.PowerUser && !MayLogIn(candidate.GUID))
                return false;
            _currentUser = candidate;
            return true;
        }

        /// <summary>
        /// "Log in" as the Security Center stores it: the user's own system-level value, else his
        /// roles' (the system default role's when he has none), which hold denials only: allowed
        /// when one of them does not deny it.
        /// </summary>
        bool MayLogIn(string userGuid)
        {
            bool? own = Granted(userGuid, PERMISSION_LOGIN_GUID, "");
            if (own.HasValue)
                return own.Value;
            DataTable roles = Connection.Fill("SELECT RoleGUID FROM DynaUsersRoles WHERE UserGUID = ?", -1, userGuid);
            if (roles.Rows.Count == 0)
                roles = Connection.Fill("SELECT RoleGUID FROM DynaRoles WHERE RoleType = 2", -1, null);
            foreach (DataRow role in roles.Rows)
                if (Convert.ToInt32(Connection.Scalar("SELECT COUNT(*) FROM DynaRolesPermissions WHERE RoleGUID = ? AND PermissionGUID = ? AND ISNULL(SecurableObjectGUID, '') = ''", role["RoleGUID"], PERMISSION_LOGIN_GUID)) == 0)
                    return true;
            return roles.Rows.Count == 0;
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

        /// <summary>-1 (True) for an administrator (the current user is a power user), 0 otherwise.</summary>
        public int IsAdministrator()
        {
            return _currentUser != null && _currentUser.PowerUser ? -1 : 0;
        }

        /// <summary>
        /// True when the user (the current one when UserGUID is empty) holds the system permission;
        /// an administrator (the built-in user, or one granted the power-user permission) holds them all.
        /// </summary>
        public bool CheckSystemAccess(string PermissionGUID, string UserGUID = "")
        {
            if (string.IsNullOrEmpty(UserGUID))
            {
                if (_currentUser == null) return false;
                if (IsAdministrator() != 0) return true;
                UserGUID = _currentUser.GUID;
            }
            if (UserGUID == BuiltInAdministratorGUID || Granted(UserGUID, PERMISSION_POWER_USER, "") == true) return true;
            return Granted(UserGUID, PermissionGUID, "") == true;
        }

        public void SetSystemAccess(string PermissionGUID, bool Value, string UserGUID)
        {
            if (Connection.NonQuery("UPDATE DynaUsersPermissions SET PermissionValue = ? WHERE UserGUID = ? AND PermissionGUID = ? AND ISNULL(SecurableObjectGUID, '') = ''", Value, UserGUID, PermissionGUID) == 0)
                Connection.NonQuery("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectType, PermissionGUID, PermissionValue) VALUES (?, ?, ?, ?)", UserGUID, (int)EvmeVio.SecurableObjectTypeEnum.sotSystem, PermissionGUID, Value);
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

        /// <summary>
        /// True when the user (the current one when UserGUID is empty) may use the permission on
        /// the dashboard layout: administrators always, others when it is granted for the layout.
        /// </summary>
        public bool CheckDashboardLayoutAccessByID(string LayoutID, string PermissionGUID, string UserGUID = "")
        {
            if (string.IsNullOrEmpty(UserGUID))
            {
                if (_currentUser == null) return false;
                if (IsAdministrator() != 0) return true;
                UserGUID = _currentUser.GUID;
            }
            return Granted(UserGUID, PermissionGUID, LayoutID) == true;
        }

        /// <summary>Gives the target layout the permissions stored for the source layout.</summary>
        public void SetDashboardLayoutPermissionsFromDashboardLayout(string SourceLayoutID, string TargetLayoutID, bool ReplaceExisting = true)
        {
            if (ReplaceExisting)
                RemoveDashboardLayoutPermissionsByID(TargetLayoutID);
            Connection.NonQuery("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectGUID, PermissionGUID, PermissionValue) SELECT UserGUID, ?, PermissionGUID, PermissionValue FROM DynaUsersPermissions WHERE SecurableObjectGUID = ?",
                TargetLayoutID, SourceLayoutID);
        }

        /// <summary>Removes the permissions stored for the layout: every user's, or the one user's.</summary>
        public void RemoveDashboardLayoutPermissionsByID(string LayoutID, string UserGUID = "", bool AllUsers = true)
        {
            if (AllUsers || string.IsNullOrEmpty(UserGUID))
                Connection.NonQuery("DELETE FROM DynaUsersPermissions WHERE SecurableObjectGUID = ?", LayoutID);
            else
                Connection.NonQuery("DELETE FROM DynaUsersPermissions WHERE SecurableObjectGUID = ? AND UserGUID = ?", LayoutID, UserGUID);
        }

        /// <summary>The user's display name; the user name itself when none is stored.</summary>
        public string GetDisplayNameFromUserName(string UserName)
        {
            object name = Connection.Scalar("SELECT DisplayName FROM DynaUsers WHERE UserName = ?", UserName);
            return name == null || name is DBNull || (string)name == "" ? UserName : (string)name;
        }

        /// <summary>Field-level security (permissions per member) is on when the configuration says so.</summary>
        public bool AllowFieldLevelSecurity
        {
            get { return string.Equals(Convert.ToString(((CPropertiesClass)_application.Config).GetProperty("AllowFieldLevelSecurity", "False")), "True", StringComparison.OrdinalIgnoreCase); }
        }

        /// <summary>The system-level permissions of the suite: GUID, description, category.</summary>
        static readonly string[,] SystemPermissions =
        {
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A02}", "Log in", "System" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A03}", "Broadcast messages", "Messenger" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A04}", "Create personal dashboard layouts", "Dashboard" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A05}", "Create group dashboard layouts", "Dashboard" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A06}", "Create free dashboard queries", "Dashboard" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A01}", "Administrator", "System" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A10}", "View", "Data" },
            { "{6A1C5E2B-0D3F-4B8E-9C1A-5F2E7D4B9A11}", "Edit", "Data" },
        };

        static int PermissionIndex(string permissionGuid)
        {
            for (int i = 0; i < SystemPermissions.GetLength(0); i++)
                if (string.Equals(SystemPermissions[i, 0], permissionGuid, StringComparison.OrdinalIgnoreCase))
                    return i;
            return -1;
        }

        public string GetPermissionDescription(string PermissionGUID)
        {
            int i = PermissionIndex(PermissionGUID);
            return i < 0 ? PermissionGUID : SystemPermissions[i, 1];
        }

        public string GetPermissionCategory(string PermissionGUID)
        {
            int i = PermissionIndex(PermissionGUID);
            return i < 0 ? "" : SystemPermissions[i, 2];
        }

        static VBA.Collection PermissionList(int first, int last)
        {
            var list = new CollectionClass();
            for (int i = first; i <= last; i++)
                list.Add(new CPermissionItemClass(SystemPermissions[i, 0], SystemPermissions[i, 1]), SystemPermissions[i, 0]);
            return list;
        }

        /// <summary>
        /// The permissions of the system level (all of them: the stand-in has no module to leave
        /// out), but the administrator's, which the user's Administrator box sets.
        /// </summary>
        public VBA.Collection GetSystemLevelPermissionsList(bool AvailableOnly)
        {
            return PermissionList(0, 4);
        }

        /// <summary>Sections, members and designer objects are viewed and edited.</summary>
        public VBA.Collection GetSectionPermissionGuidList(EvmeVio.ISection Section) { return PermissionList(6, 7); }
        public VBA.Collection GetMemberPermissionGuidList(EvmeVio.IMember Member) { return PermissionList(6, 7); }
        public VBA.Collection GetDesignerObjectPermissionGuidListByString(string DesignerObjectID) { return PermissionList(6, 6); }

        public bool CheckSectionAccess(EvmeVio.ISection Section, string PermissionGUID, string UserGUID = "")
        {
            return CheckSystemAccess(PermissionGUID, UserGUID);
        }

        /// <summary>There is no Windows directory here: no account is picked.</summary>
        public RalleRix.CUsers ShowWindowsObjects(int hWnd, bool MultiSelect)
        {
            return null;
        }

        static readonly string[] PermissionColumns = { "SecurableObjectType", "SecurableObjectGUID", "DataObjectID", "SectionName", "MemberName", "PermissionGUID", "PermissionValue", "ControlName", "ContextData" };

        /// <summary>
        /// Writes the permission rows of the users and roles to an XML file:
        /// &lt;Permissions&gt;&lt;User GUID=".."&gt;&lt;Permission PermissionGUID=".." …/&gt;…&lt;/User&gt;&lt;Role …&gt;…&lt;/Permissions&gt;.
        /// </summary>
        public bool ExportPermissions(string FileName, ref string[] Users, ref string[] Roles)
        {
            var document = new System.Xml.XmlDocument();
            document.AppendChild(document.CreateElement("Permissions"));
            ExportEntities(document, "User", "DynaUsersPermissions", "UserGUID", Users);
            ExportEntities(document, "Role", "DynaRolesPermissions", "RoleGUID", Roles);
            try
            {
                document.Save(FileName);
            }
            catch (Exception ex) when (ex is System.IO.IOException || ex is UnauthorizedAccessException)
            {
                return false;
            }
            return true;
        }

        void ExportEntities(System.Xml.XmlDocument document, string element, string table, string column, string[] guids)
        {
            foreach (string guid in guids ?? new string[0])
            {
                var entity = document.CreateElement(element);
                entity.SetAttribute("GUID", guid);
                foreach (DataRow row in Connection.Fill("SELECT " + string.Join(", ", PermissionColumns) + " FROM " + table + " WHERE " + column + " = ?", -1, guid).Rows)
                {
                    var permission = document.CreateElement("Permission");
                    foreach (string name in PermissionColumns)
                        if (!(row[name] is DBNull))
                            permission.SetAttribute(name, row[name] is bool ? ((bool)row[name] ? "1" : "0") : Convert.ToString(row[name]));
                    entity.AppendChild(permission);
                }
                document.DocumentElement.AppendChild(entity);
            }
        }

        /// <summary>
        /// Replaces the permission rows of each user and role of an exported file by those of the
        /// file; False when the file cannot be read.
        /// </summary>
        public bool ImportPermissionsFromFile(string FileName)
        {
            var document = new System.Xml.XmlDocument();
            try
            {
                document.Load(FileName);
            }
            catch (Exception ex) when (ex is System.IO.IOException || ex is System.Xml.XmlException || ex is UnauthorizedAccessException)
            {
                return false;
            }
            if (document.DocumentElement == null || document.DocumentElement.Name != "Permissions")
                return false;
            foreach (System.Xml.XmlElement entity in document.DocumentElement.ChildNodes)
            {
                bool user = entity.Name == "User";
                string table = user ? "DynaUsersPermissions" : "DynaRolesPermissions", column = user ? "UserGUID" : "RoleGUID";
                Connection.NonQuery("DELETE FROM " + table + " WHERE " + column + " = ?", entity.GetAttribute("GUID"));
                foreach (System.Xml.XmlElement permission in entity.ChildNodes)
                {
                    var names = new System.Collections.Generic.List<string> { column };
                    var values = new System.Collections.Generic.List<object> { entity.GetAttribute("GUID") };
                    foreach (string name in PermissionColumns)
                        if (permission.HasAttribute(name))
                        {
                            names.Add(name);
                            values.Add(name == "SecurableObjectType" || name == "PermissionValue" ? (object)Convert.ToInt32(permission.GetAttribute(name)) : permission.GetAttribute(name));
                        }
                    Connection.NonQuery("INSERT INTO " + table + " (" + string.Join(", ", names.ToArray()) + ") VALUES (" + string.Join(", ", names.ConvertAll(n => "?").ToArray()) + ")", values.ToArray());
                }
            }
            return true;
        }

        /// <summary>The view and edit permissions of an object, as the permissions dialog offers them.</summary>
        public VBA.Collection GetPermissionItems(string ViewPermissionGUID, string EditPermissionGUID)
        {
            var list = new CollectionClass();
            foreach (string guid in new[] { ViewPermissionGUID, EditPermissionGUID })
                list.Add(new CPermissionItemClass(guid, GetPermissionDescription(guid)), guid);
            return list;
        }

        /// <summary>
        /// The permissions dialog of a dashboard layout: one line per user (the one user when
        /// UserGUID names one) and permission item, checked when it is granted for the layout. OK
        /// stores the checked ones for the layout (as CheckDashboardLayoutAccessByID reads them)
        /// and removes the others; False on Cancel.
        /// </summary>
        public bool ShowDashboardLayoutPermissions(string Title, string LayoutID, string UserGUID, object PermissionItems)
        {
            DataTable users = string.IsNullOrEmpty(UserGUID)
                ? Connection.Fill("SELECT UserGUID, UserName, DisplayName FROM DynaUsers ORDER BY UserName", -1, null)
                : Connection.Fill("SELECT UserGUID, UserName, DisplayName FROM DynaUsers WHERE UserGUID = ?", -1, UserGUID);
            using (var form = new System.Windows.Forms.Form { Text = Title, StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen, Width = 450, Height = 400 })
            {
                var list = new System.Windows.Forms.ListView { Dock = System.Windows.Forms.DockStyle.Fill, View = System.Windows.Forms.View.Details, CheckBoxes = true, FullRowSelect = true };
                list.Columns.Add("User", 200);
                list.Columns.Add("Permission", 150);
                foreach (DataRow user in users.Rows)
                    foreach (EvmeVio.CPermissionItem permission in (System.Collections.IEnumerable)PermissionItems)
                    {
                        string name = user["DisplayName"] as string;
                        var item = new System.Windows.Forms.ListViewItem(string.IsNullOrEmpty(name) ? user["UserName"].ToString() : name) { Tag = new[] { user["UserGUID"].ToString(), permission.GUID } };
                        item.SubItems.Add(permission.Description);
                        item.Checked = Granted(user["UserGUID"].ToString(), permission.GUID, LayoutID) == true;
                        list.Items.Add(item);
                    }
                form.Controls.Add(list);
                Dialogs.AddButtons(form);

                if (form.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                    return false;
                foreach (System.Windows.Forms.ListViewItem item in list.Items)
                {
                    var keys = (string[])item.Tag;
                    Connection.NonQuery("DELETE FROM DynaUsersPermissions WHERE UserGUID = ? AND PermissionGUID = ? AND SecurableObjectGUID = ?", keys[0], keys[1], LayoutID);
                    if (item.Checked)
                        Connection.NonQuery("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectGUID, PermissionGUID, PermissionValue) VALUES (?, ?, ?, ?)", keys[0], LayoutID, keys[1], true);
                }
                return true;
            }
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
        public virtual bool CheckSectionAccess(global::EvmeVio.ISection Section, int Permission, string FieldName) { throw new System.NotImplementedException(); }
    }
}
