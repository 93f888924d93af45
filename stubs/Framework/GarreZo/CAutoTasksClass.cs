// Framework stand-in: GarreZo.CAutoTasks, the automated tasks of the suite's core. LoadServerTasks
// reads the tasks of one Automation Manager server from EltaTixs (ServerID) in the open database,
// Load the company's tasks (all, or one by its Id).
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
            return Load("ServerID = @p1", ServerID);
        }

        /// <summary>The company's tasks, or the one whose Id is ID (-1: all of them).</summary>
        public bool Load(int ID = -1, bool LoadAllPersonals = false, string DataObjectID = "", bool BOTasksOnly = false, bool ExecuteAccessRequired = false, bool RetrieveUserInfo = true, bool RetrieveDataObjectInfo = true)
        {
            return Load("@p1 IN (-1, Id)", ID);
        }

        bool Load(string condition, int value)
        {
            _tasks.Clear();
            DataTable table = CAutoTaskClass.Connection.Fill("SELECT Id, GUID, Name, Interval, LastRun, NextRun FROM EltaTixs WHERE " + condition + " ORDER BY Id", -1, value);
            foreach (DataRow row in table.Rows)
                _tasks.Add(new CAutoTaskClass(row));
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        void global::GarreZo._CAutoTasks.Add(global::GarreZo.CAutoTask Item) { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Remove(object Index) { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Clear() { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTasks.Display(string DataObjectKey, global::BelraRen._IDesignerObject DesignerObject) { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTasks.LoadTask(string TaskName, bool IsAutomationManagerTask) { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTasks.Delete(global::GarreZo.CAutoTask Task) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
