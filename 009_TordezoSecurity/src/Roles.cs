/*
 * Loads the role list from the DynaRoles table into a list of Entity objects, either plainly or
 * together with each role's permission state for one securable object. Both loads clear the list
 * first, so each call replaces the previous contents. The plain load closes and reopens the given
 * connection itself, while the permission overloads use it as given. Role names are localized
 * through the application's language object using its display culture. FindRole searches the
 * loaded list, and the permission load uses it to skip repeated rows.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using RalleRix;

namespace Tordezo.Security
{
    #region Roles
    public class Roles
    {
        /// <summary>
        /// Shared by both loads and exposed through RolesList; replacing it via the setter changes
        /// what FindRole searches.
        /// </summary>
        protected List<Entity> _roles;

        public Roles()
        {
            _roles = new List<Entity>();
        }

        public List<Entity> RolesList
        {
            get { return _roles; }
            set { _roles = value; }
        }

        /// <summary>
        /// Closing before opening gives a freshly opened connection even if it was already open.
        /// Rows come back ordered by RoleName, and the method returns true whenever it does not
        /// throw.
        /// </summary>
        public virtual bool Load(IDbConnection Connection)
        {
            Connection.Close();
            _roles.Clear();
            Connection.Open();
            if (Connection != null)
            {
                Entity e;
                IDbCommand Command = Connection.CreateCommand();
                Command.CommandText = "SELECT * FROM DynaRoles ORDER BY RoleName";
                Command.CommandType = CommandType.Text;
                IDataReader reader = Command.ExecuteReader();
                try
                {
                    while (reader.Read())
                    {
                        e = new Entity(reader["RoleGUID"].ToString(),
                            (Tordezo.Foundation.Instances.Application.Languages as _CLanguages).GetLangFromXML(reader["RoleName"].ToString(),
                                (Tordezo.Foundation.Instances.Application.Languages as _CLanguages).DisplayCulture),
                            EntityType.Role);
                        // RoleType is stored as an integer column and cast directly to the enum.
                        e.RoleType = (RoleType)Convert.ToInt32(reader["RoleType"]);
                        _roles.Add(e);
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
        /// Empty control name and context data mean those two filters are left out of the query.
        /// </summary>
        public virtual bool Load(IDbConnection Connection, string PermissionGuid, string securableObjectGUID)
        {
            return Load(Connection, PermissionGuid, securableObjectGUID, string.Empty, string.Empty);
        }

        /// <summary>
        /// Unlike the plain load, this overload does not open the connection, so it runs on
        /// whatever state the caller left it in.
        /// </summary>
        public virtual bool Load(IDbConnection Connection, string PermissionGuid, string securableObjectGUID, string controlName, string contextData)
        {
            _roles.Clear();
            if (Connection != null)
            {
                Entity e;
                IDbCommand Command;

                //this query uses DynaRolesPermissions to determine if the role
                //has specific permissions on this securable object
                string cmdText = "SELECT dr.*, drp.SecurableObjectType " +
                                 "FROM DynaRoles dr LEFT JOIN " +
                                 "(SELECT * FROM DynaRolesPermissions " +
                                 "WHERE PermissionGuid = @PermissionGuid " +
                                 "AND SecurableObjectGUID = @SecurableObjectGUID ";
                // The ControlName and ContextData filters and their parameters are added together
                // only when the value is non-empty, keeping SQL text and parameter list in step.
                if (!string.IsNullOrEmpty(controlName))
                    cmdText += "AND ControlName = @ControlName ";
                if (!string.IsNullOrEmpty(contextData))
                    cmdText += "AND ContextData = @ContextData ";
                
                // The LEFT JOIN keeps every role; roles with no matching permission row get NULL
                // columns from drp.
                cmdText += ") drp " +
                           "ON drp.RoleGuid = dr.RoleGuid " +
                           "ORDER BY dr.RoleName";
                
                Command = Connection.CreateCommand();
                Command.CommandText = cmdText;
                Command.CommandType = CommandType.Text;
                AddParameter(Command, "@PermissionGuid", PermissionGuid);
                AddParameter(Command, "@SecurableObjectGUID", securableObjectGUID);
                if (!string.IsNullOrEmpty(controlName))
                    AddParameter(Command, "@ControlName", controlName);
                if (!string.IsNullOrEmpty(contextData))
                    AddParameter(Command, "@ContextData", contextData);
                IDataReader reader = Command.ExecuteReader();
                try
                {
                    while (reader.Read())
                    {
                        // A role with several matching rows is listed only once.
                        if (FindRole(reader["RoleGUID"].ToString()) != null)
                            continue;
                        e = new Entity(reader["RoleGUID"].ToString(),
                            (Tordezo.Foundation.Instances.Application.Languages as _CLanguages).GetLangFromXML(reader["RoleName"].ToString(),
                                (Tordezo.Foundation.Instances.Application.Languages as _CLanguages).DisplayCulture),
                            EntityType.Role);
                        e.RoleType = (RoleType)Convert.ToInt32(reader["RoleType"]);
                        // A NULL SecurableObjectType means no matching permission row, giving
                        // Inherited; any matching row gives Deny, whatever else that row holds.
                        e.Permission = (System.DBNull.Value.Equals(reader["SecurableObjectType"])) ? PermissionSelection.Inherited : PermissionSelection.Deny;                        
                        _roles.Add(e);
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
        /// Linear scan returning the first role with an equal GUID, or null if none; a comparison
        /// is case-sensitive.
        /// </summary>
        public virtual Entity FindRole(string roleGuid)
        {
            foreach (Entity role in _roles)
            {
                if (role.Guid == roleGuid)
                    return role;
            }
            return null;
        }

        private static void AddParameter(IDbCommand command, string name, string value)
        {
            IDbDataParameter parameter = command.CreateParameter();
            parameter.ParameterName = name;
            // A null value is sent as an empty string, so a null GUID matches rows whose column is
            // empty, not rows where it is NULL.
            parameter.Value = (object)value ?? string.Empty;
            command.Parameters.Add(parameter);
        }
    }
    #endregion
}
