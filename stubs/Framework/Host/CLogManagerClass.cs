// Framework stand-in: RalleRix.CLogManager, the activity log of the suite's core, kept in the
// open database's DynaLogs table. A context groups the entries of one run.
using System;

namespace Tordezo.Stubs.Framework
{
    public class CLogManagerClass : RalleRix.CLogManager
    {
        static CConnectionClass Connection
        {
            get { return (CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection; }
        }

        public int AddLog(EvmeVio.LogManagerTypeEnum LogType, string Description, string Context = "", string Category = "", int LinkID = 0, string LinkTarget = "", int ResultCode = 0, string Result = "")
        {
            Connection.NonQuery("INSERT INTO DynaLogs (LogType, Description, Context, Category, LinkID, LinkTarget, ResultCode, Result, StartTime) VALUES (@p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                (int)LogType, Description, Context, Category, LinkID, LinkTarget, ResultCode, Result, DateTime.Now);
            return Convert.ToInt32(Connection.Scalar("SELECT MAX(ID) FROM DynaLogs"));
        }

        public void UpdateLogEndTime(int LogID)
        {
            Connection.NonQuery("UPDATE DynaLogs SET EndTime = @p1 WHERE ID = @p2", DateTime.Now, LogID);
        }

        public string CreateContext()
        {
            return Guid.NewGuid().ToString("B").ToUpperInvariant();
        }

        #region Declared by the interfaces, not called: they throw
        void global::RalleRix._CLogManager.DisplayLog() { throw new global::System.NotImplementedException(); }
        string global::RalleRix._CLogManager.GetLogTypeCaption(global::EvmeVio.LogManagerTypeEnum LogType) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
