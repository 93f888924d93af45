// Framework stand-in: GarreZo.CRecurrenceManager, the schedule of an automated task: it runs
// every Interval minutes (EltaTixs.Interval, a day when unset); a task never run is due at once.
using System;

namespace Tordezo.Stubs.Framework
{
    public class CRecurrenceManagerClass : GarreZo.CRecurrenceManager
    {
        readonly int _taskID;
        readonly int _interval;

        internal CRecurrenceManagerClass(int taskID, object interval, object lastRun, object nextRun)
        {
            _taskID = taskID;
            _interval = interval is DBNull || Convert.ToInt32(interval) <= 0 ? 1440 : Convert.ToInt32(interval);
            LastRun = lastRun is DBNull ? DateTime.MinValue : Convert.ToDateTime(lastRun);
            NextRun = nextRun is DBNull ? DateTime.Now : Convert.ToDateTime(nextRun);
        }

        internal DateTime LastRun { get; set; }
        public DateTime NextRun { get; private set; }

        /// <summary>The next run, Interval minutes after the last one; saved with the task.</summary>
        public void CalculateNextRun()
        {
            NextRun = (LastRun == DateTime.MinValue ? DateTime.Now : LastRun).AddMinutes(_interval);
            GarreZo.CAutoTaskClass.Connection.NonQuery("UPDATE EltaTixs SET NextRun = @p1 WHERE Id = @p2", NextRun, _taskID);
        }

        #region Declared by the interfaces, not called: they throw
        global::GarreZo.CRecurrenceManager global::GarreZo._CRecurrenceManager.GetClone() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
