// Framework stand-in: RalleRix.CUsers, the users of the open company database. Load reads them
// from DynaUsers, in the order of their names; an item is reached by its 1-based position or its
// GUID.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;

namespace RalleRix
{
    public class CUsersClass : CUsers
    {
        readonly List<CUser> _users = new List<CUser>();

        public bool Load(ref LormeVio.IProgress Progress)
        {
            var connection = (Tordezo.Stubs.Framework.CConnectionClass)new CAppObjectClass().Application.Database.Connection;
            _users.Clear();
            foreach (DataRow user in connection.Fill("SELECT UserGUID, UserName, DisplayName, Email, UserType FROM DynaUsers ORDER BY UserName", -1, null).Rows)
                _users.Add(new Tordezo.Stubs.Framework.CUserClass(user["UserGUID"].ToString(), user["UserName"].ToString(), user["DisplayName"] as string, user["Email"] as string,
                    (UserTypeEnum)(user["UserType"] is DBNull ? (int)UserTypeEnum.utTordezo : Convert.ToInt32(user["UserType"]))));
            return true;
        }

        public int Count { get { return _users.Count; } }

        public CUser this[object Index]
        {
            get { return Index is string ? _users.Find(u => string.Equals(u.GUID, (string)Index, StringComparison.OrdinalIgnoreCase)) : _users[Convert.ToInt32(Index) - 1]; }
        }

        public IEnumerator GetEnumerator()
        {
            return _users.GetEnumerator();
        }

        #region Declared by the interfaces, not called: they throw
        void _CUsers.AddIndex(CUser User, int Index) { throw new NotImplementedException(); }
        void _CUsers.DisplayConnections() { throw new NotImplementedException(); }
        void _CUsers.Remove(object Index) { throw new NotImplementedException(); }
        void _CUsers.Add(CUser User) { throw new NotImplementedException(); }
        void _CUsers.Sort() { throw new NotImplementedException(); }
        void _CUsers.Clear() { throw new NotImplementedException(); }
        #endregion
    }
}
