using System;
using System.Collections.Generic;
using System.Data;

namespace Tordezo.Security
{
    /// <summary>
    /// The lookups on DynaUsers, DynaRoles, DynaUsersRoles and DynaUsersPermissions that the
    /// forms share. Every method runs on the open connection it is given.
    /// </summary>
    static class Common
    {
        /// <summary>
        /// True when a user other than the one being edited (recordGuid, empty for a new user)
        /// already has this user name.
        /// </summary>
        public static bool UserExists(string recordGuid, string userName, IDbConnection connection)
        {
            return Convert.ToInt32(Scalar(connection, "SELECT COUNT(*) FROM DynaUsers WHERE UserName = @UserName AND UserGUID <> @UserGUID",
                "@UserName", userName, "@UserGUID", recordGuid)) > 0;
        }

        /// <summary>
        /// True when the user is granted the power-user (administrator) permission.
        /// </summary>
        public static bool IsPowerUser(string userGuid, IDbConnection connection)
        {
            return Convert.ToInt32(Scalar(connection, "SELECT COUNT(*) FROM DynaUsersPermissions WHERE UserGUID = @UserGUID AND PermissionGUID = @PermissionGUID AND PermissionValue = 1",
                "@UserGUID", userGuid, "@PermissionGUID", PowerUserPermission)) > 0;
        }

        public static int GetPowerUsersCount(IDbConnection connection)
        {
            return Convert.ToInt32(Scalar(connection, "SELECT COUNT(*) FROM DynaUsers WHERE UserGUID IN (SELECT UserGUID FROM DynaUsersPermissions WHERE PermissionGUID = @PermissionGUID AND PermissionValue = 1)",
                "@PermissionGUID", PowerUserPermission));
        }

        public static int GetUsersCount(IDbConnection connection)
        {
            return Convert.ToInt32(Scalar(connection, "SELECT COUNT(*) FROM DynaUsers"));
        }

        /// <summary>
        /// The roles the user belongs to, by name.
        /// </summary>
        public static List<Entity> GetRoles(string userGuid, IDbConnection connection)
        {
            var roles = new List<Entity>();
            using (IDataReader reader = Reader(connection, "SELECT DynaRoles.* FROM DynaRoles INNER JOIN DynaUsersRoles ON DynaUsersRoles.RoleGUID = DynaRoles.RoleGUID WHERE DynaUsersRoles.UserGUID = @UserGUID ORDER BY DynaRoles.RoleName",
                "@UserGUID", userGuid))
            {
                while (reader.Read())
                {
                    var role = new Entity(reader["RoleGUID"].ToString(),
                        Foundation.Instances.Application.Languages.GetLangFromXML(reader["RoleName"].ToString(), Foundation.Instances.Application.Languages.DisplayCulture),
                        EntityType.Role);
                    role.RoleType = (RoleType)Convert.ToInt32(reader["RoleType"]);
                    roles.Add(role);
                }
            }
            return roles;
        }

        /// <summary>
        /// Every user, by display name.
        /// </summary>
        public static List<Entity> GetUsers(IDbConnection connection)
        {
            return ReadUsers(Reader(connection, "SELECT * FROM DynaUsers ORDER BY DisplayName"), connection);
        }

        /// <summary>
        /// The members of the role, by display name.
        /// </summary>
        public static List<Entity> GetUsers(string roleGuid, IDbConnection connection)
        {
            return ReadUsers(Reader(connection, "SELECT DynaUsers.* FROM DynaUsers INNER JOIN DynaUsersRoles ON DynaUsersRoles.UserGUID = DynaUsers.UserGUID WHERE DynaUsersRoles.RoleGUID = @RoleGUID ORDER BY DynaUsers.DisplayName",
                "@RoleGUID", roleGuid), connection);
        }

        /// <summary>
        /// The WHERE criteria that pick the permission rows of one securable object (all objects
        /// when it is null), with the entity's own GUID first when includeEntity is set. Parts the
        /// object leaves empty are stored as NULL. For example "UserGUID = 'U1' AND
        /// SecurableObjectType = 0 AND SecurableObjectGUID IS NULL AND ...".
        /// </summary>
        public static string GetPermissionCriterias(EntityType entityType, SecurableObject securableObject, string entityGuid, bool includeEntity)
        {
            var criterias = new List<string>();
            if (includeEntity)
                criterias.Add(Criteria(entityType == EntityType.User ? "UserGUID" : "RoleGUID", entityGuid));
            if (securableObject != null)
            {
                criterias.Add("SecurableObjectType = " + (int)securableObject.SecurableObjectType);
                criterias.Add(Criteria("SecurableObjectGUID", securableObject.SecurableObjectGUID));
                criterias.Add(Criteria("DataObjectID", securableObject.DataObjectID));
                criterias.Add(Criteria("SectionName", securableObject.SectionName));
                criterias.Add(Criteria("MemberName", securableObject.MemberName));
            }
            return string.Join(" AND ", criterias.ToArray());
        }

        private static string Criteria(string column, string value)
        {
            if (string.IsNullOrEmpty(value))
                return column + " IS NULL";
            return column + " = '" + value.Replace("'", "''") + "'";
        }

        private static string PowerUserPermission
        {
            get { return Foundation.Instances.Application.Security.PERMISSION_POWER_USER; }
        }

        private static List<Entity> ReadUsers(IDataReader reader, IDbConnection connection)
        {
            var users = new List<Entity>();
            using (reader)
            {
                while (reader.Read())
                {
                    var user = new Entity(reader["UserGUID"].ToString(), reader["DisplayName"].ToString(), EntityType.User);
                    user.UserType = (UserType)Convert.ToInt32(reader["UserType"]);
                    users.Add(user);
                }
            }
            // The power-user flag is read once the reader is closed, on the same connection.
            foreach (var user in users)
                user.IsPowerUser = IsPowerUser(user.Guid, connection);
            return users;
        }

        private static IDbCommand Command(IDbConnection connection, string sql, object[] parameters)
        {
            IDbCommand command = connection.CreateCommand();
            command.CommandText = sql;
            command.CommandType = CommandType.Text;
            for (int i = 0; i + 1 < parameters.Length; i += 2)
            {
                IDbDataParameter parameter = command.CreateParameter();
                parameter.ParameterName = (string)parameters[i];
                parameter.Value = parameters[i + 1] ?? string.Empty;
                command.Parameters.Add(parameter);
            }
            return command;
        }

        private static object Scalar(IDbConnection connection, string sql, params object[] parameters)
        {
            return Command(connection, sql, parameters).ExecuteScalar();
        }

        private static IDataReader Reader(IDbConnection connection, string sql, params object[] parameters)
        {
            return Command(connection, sql, parameters).ExecuteReader();
        }
    }
}
