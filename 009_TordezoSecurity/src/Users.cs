/*
 * Loads the user list from the DynaUsers table into a list of Entity objects, in one of two modes.
 * The plain load marks each user as a power user from their value for the application's power-user
 * permission. The permission overloads instead give each user Allow, Deny or Inherited for one
 * permission on one securable object. Every load clears the list first, so each call replaces
 * earlier results. FindUser searches the loaded list and is used while loading to skip repeated
 * rows.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using RalleRix;

namespace Tordezo.Security
{
    #region Users
    public class Users
    {
        private List<Entity> _users;

        public Users()
        {
            _users = new List<Entity>();
        }

        public List<Entity> UsersList
        {
            get { return _users; }
            set { _users = value; }
        }

        /// <summary>
        /// Closes and reopens the connection before querying, clears the list, and returns true
        /// whenever it does not throw. Rows come back ordered by DisplayName.
        /// </summary>
        public bool Load(IDbConnection Connection)
        {
            Connection.Close();
            _users.Clear();
            Connection.Open();
            if (Connection != null)
            {
                Entity e;
                IDbCommand Command = Connection.CreateCommand();
                // The PermissionGUID test is in the ON clause, not the WHERE clause, so users with
                // no row for that permission are returned with NULL instead of being filtered out.
                Command.CommandText = "SELECT DynaUsers.*," +
                                        "PermissionValue " +
                                        "FROM DynaUsers LEFT JOIN DynaUsersPermissions " +
                                        "ON DynaUsers.UserGuid = DynaUsersPermissions.UserGUID " +
                                        "AND PermissionGUID = @PermissionGUID " +
                                        "ORDER BY DisplayName";
                Command.CommandType = CommandType.Text;
                // The power-user permission GUID comes from the application's security object and
                // is passed as text.
                AddParameter(Command, "@PermissionGUID", (Tordezo.Foundation.Instances.Application.Security as LormeVio._CSecurity).PERMISSION_POWER_USER.ToString());
                IDataReader reader = Command.ExecuteReader();
                try
                {
                    while (reader.Read())
                    {
                        e = new Entity(reader["UserGUID"].ToString(), reader["DisplayName"].ToString(), EntityType.User);
                        e.UserType = (UserType)Convert.ToInt32(reader["UserType"]);
                        // A NULL PermissionValue means the user has no row for that permission and
                        // is treated as not a power user; otherwise the stored value is converted
                        // to bool.
                        e.IsPowerUser = System.DBNull.Value.Equals(reader["PermissionValue"]) ? false : Convert.ToBoolean(reader["PermissionValue"]);
                        _users.Add(e);
                    }
                }
                finally
                {
                    if (reader != null)
                        reader.Dispose();
                }
            }
            return true;

        }

        /// <summary>
        /// Empty control name and context data leave those filters out of the query.
        /// </summary>
        public bool Load(IDbConnection Connection, string PermissionGuid, string securableObjectGUID)
        {
            return Load(Connection, PermissionGuid, securableObjectGUID, string.Empty, string.Empty);
        }

        /// <summary>
        /// Does not open the connection itself, unlike the plain load. The derived table is
        /// filtered first and then LEFT JOINed, so every user appears even with no matching
        /// permission row.
        /// </summary>
        public bool Load(IDbConnection Connection, string PermissionGuid, string securableObjectGUID, string controlName, string contextData)
        {
            _users.Clear();
            if (Connection != null)
            {
                Entity e;
                IDbCommand Command;
                
                //this query uses DynaUsersPermissions to determine if the user
                //has specific permissions on this securable object
                string cmdText = "SELECT du.*, dup.PermissionValue " +
                                 "FROM DynaUsers du LEFT JOIN " +
                                 "(SELECT * FROM DynaUsersPermissions " +
                                 "WHERE PermissionGuid = @PermissionGuid " +
                                 "AND SecurableObjectGUID = @SecurableObjectGUID ";
                // Each optional filter is added to the SQL only when its value is non-empty, and
                // the matching parameter is added under the same test below.
                if (!string.IsNullOrEmpty(controlName))
                    cmdText += "AND ControlName = @ControlName ";
                if (!string.IsNullOrEmpty(contextData))
                    cmdText += "AND ContextData = @ContextData ";

                cmdText += ") dup " +
                           "ON dup.UserGuid = du.UserGuid " +
                           "ORDER BY du.DisplayName";
                
                Command = Connection.CreateCommand();
                Command.CommandText = cmdText;
                Command.CommandType = CommandType.Text;
                AddParameter(Command, "@PermissionGuid", PermissionGuid);
                AddParameter(Command, "@SecurableObjectGUID", securableObjectGUID);
                if (!string.IsNullOrEmpty(controlName))
                    AddParameter(Command, "@ControlName", controlName);
                if (!string.IsNullOrEmpty(contextData))
                    AddParameter(Command, "@ContextData", contextData);
                // Several rows per user can arrive when ControlName or ContextData is not
                // filtered; the query orders only by DisplayName, so it does not fix which of them
                // is read first.
                IDataReader reader = Command.ExecuteReader();
                
                try
                {
                    while (reader.Read())
                    {
                        // A user with several matching rows is listed only once.
                        if (FindUser(reader["UserGUID"].ToString()) != null)
                            continue;
                        e = new Entity(reader["UserGUID"].ToString(), reader["DisplayName"].ToString(), EntityType.User);
                        e.UserType = (UserType)Convert.ToInt32(reader["UserType"]);
                        // True gives Allow, false gives Deny, and no matching row (NULL) gives
                        // Inherited. Only the first row read for a user is used, because later
                        // ones are skipped above.
                        if (!System.DBNull.Value.Equals(reader["PermissionValue"]))
                            e.Permission = (Convert.ToBoolean(reader["PermissionValue"])) ? PermissionSelection.Allow : PermissionSelection.Deny;
                        else
                            e.Permission = PermissionSelection.Inherited;

                        _users.Add(e);
                    }
                }
                finally
                {
                    if (reader != null)
                        reader.Dispose();
                }
            }
            return true;
        }

        /// <summary>
        /// Linear scan by exact GUID match; returns the first hit or null, which the load uses to
        /// spot repeated rows.
        /// </summary>
        public virtual Entity FindUser(string userGuid)
        {
            foreach (Entity user in _users)
            {
                if (user.Guid == userGuid)
                    return user;
            }
            return null;
        }

        private static void AddParameter(IDbCommand command, string name, string value)
        {
            IDbDataParameter parameter = command.CreateParameter();
            parameter.ParameterName = name;
            // A null value becomes an empty string before being sent, so a null GUID matches empty
            // strings, not NULL.
            parameter.Value = (object)value ?? string.Empty;
            command.Parameters.Add(parameter);
        }
    }
    #endregion
}
