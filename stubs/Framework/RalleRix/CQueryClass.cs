// Framework stand-in: RalleRix.CQuery, a query's criteria text as the query builder edits it.
namespace RalleRix
{
    public class CQueryClass : CQuery
    {
        public string Query { get; set; } = "";

        #region Declared by the interfaces, not called: they throw
        global::RalleRix.CQuery global::RalleRix._CQuery.Clone(global::System.Boolean ResetQueryInfo) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CQuery global::RalleRix._CQuery.GetClone() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CQuery.Assign(global::RalleRix.CQuery Query) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CQuery.AssignTo(global::RalleRix.CQuery Query) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CQuery.Save(global::System.Boolean SavePermissions) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
