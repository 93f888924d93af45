// Framework stand-in: the column settings of the suite's grids (DynaGridLib.CColumnsInfo): one
// column per member of a section, named after the member's full name, with its position,
// visibility, width (twips), sort, group and aggregate. Save and Load keep them per section and
// layout name in a file of the user's data folder; Reset starts from the section's members.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Tordezo.Stubs.Framework
{
    public class CColumnsInfoClass : DynaGridLib.CColumnsInfo
    {
        List<DynaGridLib.CColumnInfo> _columns = new List<DynaGridLib.CColumnInfo>();

        public DynaGridLib.ColumnsInfoMode Mode { get; set; }

        public IEnumerator GetEnumerator()
        {
            return _columns.ToList().GetEnumerator();
        }

        /// <summary>The column of the member with that full name (case does not matter); Nothing when none.</summary>
        public DynaGridLib.CColumnInfo get_ItemByName(string MemberFullName)
        {
            return _columns.Find(c => string.Equals(c.Name, MemberFullName, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>A visible column for each of the section's members, in the members' order.</summary>
        public object Reset(EvmeVio.ISection Section)
        {
            _columns = new List<DynaGridLib.CColumnInfo>();
            foreach (EvmeVio.IMember member in Section.Members)
                _columns.Add(new CColumnInfoClass(member.FullName) { Member = member, Visible = true, Position = _columns.Count, Width = 1500 });
            return null;
        }

        /// <summary>The file that keeps the columns of the section for the layout name.</summary>
        public string SettingFile(EvmeVio.ISection Section, string LayoutName, bool CreateFolder)
        {
            string folder = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Tordezo"), "Grids");
            if (CreateFolder) Directory.CreateDirectory(folder);
            string name = Section.Name + "." + (LayoutName ?? "") + "." + Mode;
            foreach (char c in Path.GetInvalidFileNameChars()) name = name.Replace(c, '_');
            return Path.Combine(folder, name + ".xml");
        }

        public bool Save(EvmeVio.ISection Section, string LayoutName, bool AutoShowNewColumns)
        {
            new XElement("Columns", _columns.Select(c => new XElement("Column",
                new XAttribute("Name", c.Name), new XAttribute("Visible", c.Visible), new XAttribute("Width", c.Width),
                new XAttribute("Position", c.Position), new XAttribute("SortPosition", c.SortPosition), new XAttribute("GroupPosition", c.GroupPosition),
                new XAttribute("SortOrder", (int)c.SortOrder), new XAttribute("AggregateFunction", (int)c.AggregateFunction))))
                .Save(SettingFile(Section, LayoutName, true));
            return true;
        }

        /// <summary>The saved columns; False when none were saved. New members get a column, shown when asked.</summary>
        public bool Load(EvmeVio.ISection Section, string LayoutName, bool AutoShowNewColumns)
        {
            string file = SettingFile(Section, LayoutName, false);
            if (!File.Exists(file)) return false;
            _columns = XElement.Load(file).Elements("Column").Select(e => (DynaGridLib.CColumnInfo)new CColumnInfoClass((string)e.Attribute("Name"))
            {
                Visible = (bool)e.Attribute("Visible"), Width = (int)e.Attribute("Width"), Position = (int)e.Attribute("Position"),
                SortPosition = (int)e.Attribute("SortPosition"), GroupPosition = (int)e.Attribute("GroupPosition"),
                SortOrder = (DynaGridLib.DynaSortDirectionEnum)(int)e.Attribute("SortOrder"), AggregateFunction = (DynaGridLib.DynaAggregateEnum)(int)e.Attribute("AggregateFunction"),
            }).ToList();
            foreach (EvmeVio.IMember member in Section.Members)
                if (get_ItemByName(member.FullName) == null)
                    _columns.Add(new CColumnInfoClass(member.FullName) { Member = member, Visible = AutoShowNewColumns, Position = _columns.Count, Width = 1500 });
            return true;
        }

        public void SortByPosition() { _columns = _columns.OrderBy(c => c.Position).ToList(); }
        public void SortBySortPosition() { _columns = _columns.OrderBy(c => c.SortPosition).ToList(); }
        public void SortByGroupPosition() { _columns = _columns.OrderBy(c => c.GroupPosition).ToList(); }

        #region Declared by the interfaces, not called: they throw
        void global::DynaGridLib._CColumnsInfo.Add(ref global::DynaGridLib.CColumnInfo Item) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.Clear() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::DynaGridLib._CColumnsInfo.ShowEditor(global::EvmeVio.ISection Section, global::System.Boolean ShowAggregateFunctionColumn) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.RaiseResetClick(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.AddDefaultMembers(global::EvmeVio.ISection Section, global::System.Boolean CheckExisting) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.SetDefaultColumnsSize(global::System.Int32 LayoutWidth) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class CColumnInfoClass : DynaGridLib.CColumnInfo
    {
        internal CColumnInfoClass(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }
        public EvmeVio.IMember Member { get; set; }
        public bool Visible { get; set; }
        public int Width { get; set; }
        public int Position { get; set; }
        public int SortPosition { get; set; }
        public int GroupPosition { get; set; }
        public DynaGridLib.DynaSortDirectionEnum SortOrder { get; set; }
        public DynaGridLib.DynaAggregateEnum AggregateFunction { get; set; }
        public bool IsSearchColumn { get; set; }

        #region Declared by the interfaces, not called: they throw
        global::DynaGridLib.CColumnInfo global::DynaGridLib._CColumnInfo.GetClone() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
