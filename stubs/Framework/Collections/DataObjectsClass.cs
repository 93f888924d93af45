// Framework stand-in: the data dictionary collections the ERP hands its parts (RalleRix.CDataObjects,
// BelraRen.CDesignerObjects, RalleRix.CModules). The stand-in company has no data dictionary of
// its own: the collections hold what is added to them, keyed by ID.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Keeps data objects, designer objects and modules in in-memory lists, in the order they were
    /// added. A string index finds the first item with that ID and gives null when none matches;
    /// any other index is taken as a 1-based position. Interface members with no implementation
    /// here throw NotImplementedException.
    /// </summary>
    public class CDataObjectsClass : RalleRix.CDataObjects
    {
        readonly List<RalleRix.CDataObject> _items = new List<RalleRix.CDataObject>();

        public int Count { get { return _items.Count; } }

        /// <summary>The data object of that ID, or at that 1-based position.</summary>
        public RalleRix.CDataObject this[object Index]
        {
            get { return Index is string ? _items.Find(o => o.ID == (string)Index) : _items[Convert.ToInt32(Index) - 1]; }
        }

        public void Add(RalleRix.CDataObject DataObject) { _items.Add(DataObject); }
        public void Remove(object Index) { _items.Remove(this[Index]); }
        public IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
        public void Clear() { _items.Clear(); }
        public void Sort() { _items.Sort((a, b) => string.Compare(a.Name, b.Name, StringComparison.CurrentCulture)); }
        public void SortByKey() { _items.Sort((a, b) => string.CompareOrdinal(a.ID, b.ID)); }
    }

    public class CDesignerObjectsClass : BelraRen.CDesignerObjects
    {
        readonly List<BelraRen._IDesignerObject> _items = new List<BelraRen._IDesignerObject>();

        public int Count { get { return _items.Count; } }

        public BelraRen._IDesignerObject this[object Index]
        {
            get { return Index is string ? _items.Find(o => o.ID == (string)Index) : _items[Convert.ToInt32(Index) - 1]; }
        }

        public void Add(ref BelraRen._IDesignerObject Item) { _items.Add(Item); }
        public void Remove(object Index) { _items.Remove(this[Index]); }
        public IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
        public void Clear() { _items.Clear(); }

        #region Declared by the interfaces, not called: they throw
        string BelraRen._CDesignerObjects.GetUniqueObjectName(string Name) { throw new NotImplementedException(); }
        BelraRen._IDesignerObject BelraRen._CDesignerObjects.ExtendForm(BelraRen._IDesignerObject DesignerObject) { throw new NotImplementedException(); }
        bool BelraRen._CDesignerObjects.HasRelatedForms(BelraRen._IDesignerObject DesignerObject, EvmeVio.ISection Section) { throw new NotImplementedException(); }
        VBA.Collection BelraRen._CDesignerObjects.GetRelatedForms(BelraRen._IDesignerObject DesignerObject, EvmeVio.ISection Section, bool StopAtFirst) { throw new NotImplementedException(); }
        bool BelraRen._CDesignerObjects.IsAvailable(BelraRen._IDesignerObject DesignerObject) { throw new NotImplementedException(); }
        #endregion
    }

    public class CModulesClass : RalleRix.CModules
    {
        readonly List<RalleRix.IModule> _items = new List<RalleRix.IModule>();

        public IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
        public void Add(ref RalleRix.IModule Module) { _items.Add(Module); }
        public void Clear() { _items.Clear(); }

        #region Declared by the interfaces, not called: they throw
        void RalleRix._CModules.Remove(ref object Index) { throw new NotImplementedException(); }
        void RalleRix._CModules.Sort(RalleRix.ModulesSortMember SortMember) { throw new NotImplementedException(); }
        bool RalleRix._CModules.Refresh() { throw new NotImplementedException(); }
        string RalleRix._CModules.GetCatalogPath() { throw new NotImplementedException(); }
        bool RalleRix._ISyncMultiStepAction.Execute(LormeVio.IProgress Progress, int Step) { throw new NotImplementedException(); }
        #endregion
    }
}
