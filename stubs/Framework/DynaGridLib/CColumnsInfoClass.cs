// Framework stand-in: the column settings of the suite's grids (DynaGridLib.CColumnsInfo): one
// column per member of a section, named after the member's full name, with its position,
// visibility, width (twips), sort, group and aggregate. Save and Load keep them per section and
// layout name in a file of the user's data folder; Reset starts from the section's members;
// ShowEditor is the column editor.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// Holds the columns in a list that Reset rebuilds with one visible column per section member,
    /// each 1500 wide and positioned in member order. Save writes every column's settings as XML to
    /// a file under the user's ApplicationData folder, in Tordezo\Grids. That file is named from
    /// the section name, the layout name (empty when null) and Mode, with characters that are
    /// invalid in file names replaced by '_'. Load reads that file back, returning false when it is
    /// missing. It reattaches each member to its column by full name, ignoring case, and appends a
    /// column for each unmatched member, visible only when AutoShowNewColumns is set. ShowEditor
    /// writes visibility, order and aggregate back to the same column objects only on OK.
    /// </summary>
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

        /// <summary>The saved columns, each given its member again; False when none were saved. New members get a column, shown when asked.</summary>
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
            {
                DynaGridLib.CColumnInfo column = get_ItemByName(member.FullName);
                if (column != null) column.Member = member;
                else _columns.Add(new CColumnInfoClass(member.FullName) { Member = member, Visible = AutoShowNewColumns, Position = _columns.Count, Width = 1500 });
            }
            return true;
        }

        public void SortByPosition() { _columns = _columns.OrderBy(c => c.Position).ToList(); }
        public void SortBySortPosition() { _columns = _columns.OrderBy(c => c.SortPosition).ToList(); }
        public void SortByGroupPosition() { _columns = _columns.OrderBy(c => c.GroupPosition).ToList(); }

        /// <summary>
        /// The column editor: the columns in their order, checked when visible, moved up and down,
        /// each with its aggregate when asked. OK applies the choices; True when any changed.
        /// </summary>
        public bool ShowEditor(EvmeVio.ISection Section, bool ShowAggregateFunctionColumn)
        {
            using (var form = new System.Windows.Forms.Form { Text = Section.Name, StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen, Width = 450, Height = 400 })
            {
                var list = new System.Windows.Forms.ListView { Dock = System.Windows.Forms.DockStyle.Fill, View = System.Windows.Forms.View.Details, CheckBoxes = true, FullRowSelect = true, MultiSelect = false, HideSelection = false };
                list.Columns.Add("Column", 250);
                if (ShowAggregateFunctionColumn) list.Columns.Add("Aggregate", 120);
                foreach (DynaGridLib.CColumnInfo column in _columns.OrderBy(c => c.Position))
                {
                    var item = new System.Windows.Forms.ListViewItem(column.Name) { Checked = column.Visible, Tag = column };
                    item.SubItems.Add(column.AggregateFunction.ToString());
                    list.Items.Add(item);
                }
                var aggregate = new System.Windows.Forms.ComboBox { DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList, Visible = ShowAggregateFunctionColumn };
                foreach (object value in Enum.GetValues(typeof(DynaGridLib.DynaAggregateEnum))) aggregate.Items.Add(value.ToString());
                list.SelectedIndexChanged += (s, e) => { if (list.SelectedItems.Count == 1) aggregate.SelectedItem = list.SelectedItems[0].SubItems[1].Text; };
                aggregate.SelectedIndexChanged += (s, e) => { if (list.SelectedItems.Count == 1 && aggregate.SelectedItem != null) list.SelectedItems[0].SubItems[1].Text = (string)aggregate.SelectedItem; };
                var up = new System.Windows.Forms.Button { Text = "Up" };
                var down = new System.Windows.Forms.Button { Text = "Down" };
                System.Action<int> move = step =>
                {
                    if (list.SelectedItems.Count != 1) return;
                    var item = list.SelectedItems[0];
                    int index = item.Index + step;
                    if (index < 0 || index >= list.Items.Count) return;
                    list.Items.Remove(item);
                    list.Items.Insert(index, item);
                    item.Selected = true;
                };
                up.Click += (s, e) => move(-1);
                down.Click += (s, e) => move(1);
                form.Controls.Add(list);
                Tordezo.Stubs.Framework.Dialogs.AddButtons(form, aggregate, down, up);

                if (form.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                    return false;
                bool changed = false;
                foreach (System.Windows.Forms.ListViewItem item in list.Items)
                {
                    var column = (DynaGridLib.CColumnInfo)item.Tag;
                    var function = (DynaGridLib.DynaAggregateEnum)Enum.Parse(typeof(DynaGridLib.DynaAggregateEnum), item.SubItems[1].Text);
                    changed |= column.Visible != item.Checked || column.Position != item.Index || column.AggregateFunction != function;
                    column.Visible = item.Checked;
                    column.Position = item.Index;
                    column.AggregateFunction = function;
                }
                return changed;
            }
        }

        #region Declared by the interfaces, not called: they throw
        void global::DynaGridLib._CColumnsInfo.Add(ref global::DynaGridLib.CColumnInfo Item) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        void global::DynaGridLib._CColumnsInfo.Clear() { throw new global::System.NotImplementedException(); }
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
