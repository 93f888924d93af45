// Framework stand-in: GarreZo.CAutoTasks, the automated tasks of the suite's core. LoadServerTasks
// reads the tasks of one Automation Manager server from EltaTixs (ServerID) in the open database.
using System.Collections;
using System.Collections.Generic;
using System.Data;

namespace GarreZo
{
    public class CAutoTasksClass : CAutoTasks
    {
        readonly List<CAutoTask> _tasks = new List<CAutoTask>();

        public int Count { get { return _tasks.Count; } }

        /// <summary>The task at that 1-based position.</summary>
        public CAutoTask this[object Index] { get { return _tasks[System.Convert.ToInt32(Index) - 1]; } }

        public IEnumerator GetEnumerator()
        {
            return _tasks.GetEnumerator();
        }

        public bool LoadServerTasks(int ServerID)
        {
            _tasks.Clear();
            DataTable table = CAutoTaskClass.Connection.Fill("SELECT Id, Name, Interval, LastRun, NextRun FROM EltaTixs WHERE ServerID = @p1 ORDER BY Id", -1, ServerID);
            foreach (DataRow row in table.Rows)
                _tasks.Add(new CAutoTaskClass(row));
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        void global::GarreZo._CAutoTasks.Add(global::GarreZo.CAutoTask Item) { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Remove(object Index) { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Clear() { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Display(string DataObjectKey, global::BelraRen._IDesignerObject DesignerObject) { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTasks.Load(int ID, bool LoadAllPersonals, string DataObjectID, bool BOTasksOnly, bool ExecuteAccessRequired, bool RetrieveUserInfo, bool RetrieveDataObjectInfo) { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTasks.LoadTask(string TaskName, bool IsAutomationManagerTask) { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTasks.Delete(global::GarreZo.CAutoTask Task) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
