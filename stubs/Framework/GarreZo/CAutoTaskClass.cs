// Framework stand-in: GarreZo.CAutoTask, one automated task of the suite's core (a row of
// EltaTixs). Running it records the run in the activity log (the LogManager) under the task's
// context; its schedule is its RecurrenceManager. As XML (a package's auto task) it is an AutoTask
// element whose attributes are its GUID, Name, Interval (minutes), System and DataObjectID; Save
// writes it to EltaTixs, as a new row while its ID is 0.
using System;
using System.Data;
using System.Xml;

namespace GarreZo
{
    public class CAutoTaskClass : CAutoTask, EvmeVio.IContext
    {
        readonly int _id;
        string _name;
        object _interval = DBNull.Value;
        readonly Tordezo.Stubs.Framework.CRecurrenceManagerClass _recurrenceManager;

        /// <summary>A task not yet saved: LoadFromXML fills it.</summary>
        public CAutoTaskClass()
        {
        }

        internal CAutoTaskClass(DataRow row)
        {
            _id = Convert.ToInt32(row["Id"]);
            _name = Convert.ToString(row["Name"]);
            Guid = Convert.ToString(row["GUID"]);
            _interval = row["Interval"];
            _recurrenceManager = new Tordezo.Stubs.Framework.CRecurrenceManagerClass(_id, row["Interval"], row["LastRun"], row["NextRun"]);
        }

        /// <summary>The open connection of the process's company database.</summary>
        internal static Tordezo.Stubs.Framework.CConnectionClass Connection
        {
            get { return (Tordezo.Stubs.Framework.CConnectionClass)new RalleRix.CAppObjectClass().Application.Database.Connection; }
        }

        public string ParsedName { get { return _name; } }
        public CRecurrenceManager RecurrenceManager { get { return _recurrenceManager; } }
        public string Context { get; set; }

        /// <summary>Records the run (and its last run when SetLastRun) and answers True.</summary>
        public bool Execute(BelraRen._IDesignerObject DesignerObject, IAutoTaskErrorCallBack AutoTaskErrorCallBack = null, bool SetLastRun = true)
        {
            if (SetLastRun)
                UpdateLastRun();
            RalleRix.CLogManager logManager = new RalleRix.CAppObjectClass().Application.LogManager;
            logManager.UpdateLogEndTime(logManager.AddLog(EvmeVio.LogManagerTypeEnum.lmteInformation, _name, Context ?? "", "Automation Manager", _id));
            return true;
        }

        public void UpdateLastRun()
        {
            DateTime now = DateTime.Now;
            Connection.NonQuery("UPDATE EltaTixs SET LastRun = @p1 WHERE Id = @p2", now, _id);
            _recurrenceManager.LastRun = now;
        }

        int? _savedId;
        /// <summary>The task's row (Id of EltaTixs); 0 for a task not yet saved.</summary>
        public int ID { get { return _savedId ?? _id; } set { _savedId = value; } }
        public string Guid { get; private set; }
        public string NameXml { get { return _name; } }
        public bool System { get; private set; }
        public string DataObjectID { get; private set; }
        public RalleRix.CCategories Categories { get; private set; }
        public string Owner { get; set; }

        /// <summary>Reads the task from its AutoTask element; False for any other document.</summary>
        public bool LoadFromXML(string Contents)
        {
            var document = new XmlDocument();
            try { document.LoadXml(Contents); }
            catch (XmlException) { return false; }
            XmlElement task = document.DocumentElement;
            if (task.Name != "AutoTask" || task.GetAttribute("GUID").Length == 0)
                return false;
            Guid = task.GetAttribute("GUID");
            _name = task.GetAttribute("Name");
            _interval = task.HasAttribute("Interval") ? (object)Convert.ToInt32(task.GetAttribute("Interval")) : DBNull.Value;
            System = task.GetAttribute("System") == "1";
            DataObjectID = task.GetAttribute("DataObjectID");
            return true;
        }

        public string SaveToXML()
        {
            var document = new XmlDocument();
            XmlElement task = document.CreateElement("AutoTask");
            task.SetAttribute("GUID", Guid);
            task.SetAttribute("Name", _name);
            if (!(_interval is DBNull))
                task.SetAttribute("Interval", Convert.ToString(_interval));
            task.SetAttribute("System", System ? "1" : "0");
            task.SetAttribute("DataObjectID", DataObjectID ?? "");
            return task.OuterXml;
        }

        /// <summary>EltaTixs keeps no creation or update stamps: only the owner is the current user's.</summary>
        public void UpdateInfo(bool CreatedInfo, bool UpdatedInfo, bool OwnerInfo)
        {
            if (OwnerInfo)
                Owner = new RalleRix.CAppObjectClass().Application.Security.CurrentUser.UserName;
        }

        /// <summary>Writes the task to EltaTixs: a new row while its ID is 0, else its row.</summary>
        public void Save()
        {
            if (ID == 0)
            {
                Connection.NonQuery("INSERT INTO EltaTixs (GUID, Name, Interval) VALUES (@p1, @p2, @p3)", Guid, _name, _interval);
                ID = Convert.ToInt32(Connection.Scalar("SELECT SCOPE_IDENTITY()"));
            }
            else
                Connection.NonQuery("UPDATE EltaTixs SET GUID = @p1, Name = @p2, Interval = @p3 WHERE Id = @p4", Guid, _name, _interval, ID);
        }

        public string ParsedDescription { get { return _name; } }
        public string DataObjectName { get { return DataObjectID ?? ""; } }

        #region Declared by the interfaces, not called: they throw
        global::GarreZo.CAutoTask global::GarreZo._CAutoTask.GetClone() { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTask.CopyToAutoTask(global::GarreZo.CAutoTask AutoTask) { throw new global::System.NotImplementedException(); }
        global::GarreZo.CAutoTask global::GarreZo._CAutoTask.MergeAutoTask(global::GarreZo.CAutoTask AutoTask, bool RetrieveUserInfo, bool RetrieveDataObjectInfo) { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTask.UpdateSystemPermissions() { throw new global::System.NotImplementedException(); }
        void global::GarreZo._CAutoTask.UpdateDataObjectInfo() { throw new global::System.NotImplementedException(); }
        int global::GarreZo._CAutoTask.GetRecordCount() { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTask.LoadFromFile(string File) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::GarreZo._CAutoTask.GetServerList() { throw new global::System.NotImplementedException(); }
        bool global::GarreZo._CAutoTask.Delete() { throw new global::System.NotImplementedException(); }
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
