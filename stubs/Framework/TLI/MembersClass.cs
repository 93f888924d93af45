// Framework stand-in: TypeLib Information (TLI), read by reflection (see TLIApplicationClass.cs): Members.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Index counts from 1, as in TLI collections: this[1] is the first member. Count is cast to
    /// short.
    /// </summary>
    public class MembersClass : TLI.Members
    {
        readonly List<TLI.MemberInfo> _members;

        public MembersClass(List<TLI.MemberInfo> members)
        {
            _members = members;
        }

        public IEnumerator GetEnumerator() { return _members.GetEnumerator(); }
        public TLI.MemberInfo this[short Index] { get { return _members[Index - 1]; } }
        public short Count { get { return (short)_members.Count; } }

        #region Declared by the interfaces, not called: they throw
        global::TLI.FuncFlags global::TLI.Members.FuncFilter { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::TLI.VarFlags global::TLI.Members.VarFilter { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::TLI.Members global::TLI.Members.Me() { throw new global::System.NotImplementedException(); }
        void global::TLI.Members._placeholder_destructor() { throw new global::System.NotImplementedException(); }
        void global::TLI.Members._OldFillList() { throw new global::System.NotImplementedException(); }
        global::TLI.SearchResults global::TLI.Members.get_GetFilteredMembers(global::System.Boolean ShowUnderscore) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::TLI.Members.GetFilteredMembersDirect(global::System.Int32 hWnd, global::TLI.TliWindowTypes WindowType, global::TLI.TliItemDataTypes ItemDataType, global::System.Boolean ShowUnderscore) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
