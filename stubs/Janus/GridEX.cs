// Plain stand-in for Janus Windows Forms' grid (Janus.Windows.GridEX), which no registry serves.
// Written from the Tordezo callers only: a panel holding a DataGridView bound to the DataSource, showing the
// root table's columns (key, caption, width, format, alignment, value lists) sorted by its groups and sort keys;
// user edits, column moves and sizing raise the GridEX events the callers handle. Grouping is shown as sorting
// only, and totals are not drawn.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Janus.Windows.GridEX
{
    /// <summary>
    /// Builds a DataGridView from the root table's column list each time the table, its columns,
    /// sort keys or groups, or the DataSource change. Rebuild recreates every shown column and
    /// links each GridEXColumn to it through Shown. For a DataTable, it sorts the DefaultView by
    /// group columns, then by sort keys. ColumnOf maps shown columns back, and the _building flag
    /// keeps the grid's own events from being raised again as GridEX events during a rebuild.
    /// </summary>
    public enum InheritableBoolean { Default, True, False }
    public enum VisualStyle { Standard, Office2003, Office2007 }
    public enum TextAlignment { Empty, Near, Center, Far }
    public enum SortOrder { None, Ascending, Descending }
    public enum SelectionMode { SingleSelection, MultipleSelection }
    public enum AggregateFunction { None, Count, Sum, Average, Min, Max, StdDev, Var }
    [Flags] public enum ThemedArea { None = 0, AllAreas = 0xFFFF }
    public enum ImageSource { ImageList, Image }
    public enum EditType { NoEdit, TextBox, DropDownList }
    public enum CellSelectionMode { EntireRow, SingleCell, CellText }
    public enum GridEXBuiltInText { GroupByBoxInfo }
    public enum GridArea { None, Background, Cell, ColumnsHeader, GroupByBox, RowHeader, TotalRow }
    public enum GroupTotals { Default, Never, Always, ExpandedGroups }
    public enum GroupMode { Default, Collapsed, Expanded, Disabled }
    public enum TabKeyBehavior { ControlNavigation, NextCell }
    public enum RowType { Record, GroupHeader, GroupFooter, NewRecord, TotalRow }

    public class GridEXValueListItem
    {
        public GridEXValueListItem(object value, string text) { Value = value; Text = text; }
        public GridEXValueListItem(object value, string text, int imageIndex) : this(value, text) { ImageIndex = imageIndex; }
        public object Value { get; set; }
        public string Text { get; set; }
        public int ImageIndex { get; set; } = -1;
    }

    /// <summary>Elements of the grid's tables, in order; a change redraws the grid.</summary>
    public class GridEXCollection<T> : IEnumerable
    {
        protected readonly List<T> List = new List<T>();
        internal Action Changed;
        public int Count => List.Count;
        public T this[int index] => List[index];
        public void Add(T element) { List.Add(element); Changed?.Invoke(); }
        public void Remove(T element) { List.Remove(element); Changed?.Invoke(); }
        public void Clear() { List.Clear(); Changed?.Invoke(); }
        public int IndexOf(T element) => List.IndexOf(element);
        public IEnumerator GetEnumerator() => List.GetEnumerator();
    }

    public class GridEXValueListItemCollection : GridEXCollection<GridEXValueListItem> { }

    public class GridEXColumn
    {
        string _caption, _format;
        int _width = 100;
        bool _visible = true, _hasValueList;
        TextAlignment _alignment;
        EditType _editType = EditType.TextBox;
        internal GridEXTable Table;
        internal DataGridViewColumn Shown;

        public GridEXColumn() { ValueList.Changed = Changed; }
        public string Key { get; set; }
        public string DataMember { get; set; }
        public string ColumnName => Key;
        public object DefaultValue { get; set; }
        public AggregateFunction AggregateFunction { get; set; }
        public string TotalFormatString { get; set; }
        public GridEXValueListItemCollection ValueList { get; } = new GridEXValueListItemCollection();
        public string Caption { get => _caption ?? Key; set { _caption = value; Changed(); } }
        public string FormatString { get => _format; set { _format = value; Changed(); } }
        public int Width { get => Shown?.Width ?? _width; set { _width = value; Changed(); } }
        public bool Visible { get => _visible; set { _visible = value; Changed(); } }
        public TextAlignment TextAlignment { get => _alignment; set { _alignment = value; Changed(); } }
        public EditType EditType { get => _editType; set { _editType = value; Changed(); } }
        public bool HasValueList { get => _hasValueList; set { _hasValueList = value; Changed(); } }
        public int Index => Table?.Columns.IndexOf(this) ?? -1;
        public int Position { get => Shown?.DisplayIndex ?? Index; set { if (Shown != null) Shown.DisplayIndex = value; } }
        /// <summary>The sort key of this column, or Nothing when the table is not sorted on it.</summary>
        public GridEXSortKey SortKey => Table?.SortKeys.Cast<GridEXSortKey>().FirstOrDefault(k => k.Column == this);
        /// <summary>The group on this column, or Nothing.</summary>
        public GridEXGroup Group => Table?.Groups.Cast<GridEXGroup>().FirstOrDefault(g => g.Column == this);

        void Changed() { Table?.Changed?.Invoke(); }
    }

    public class GridEXColumnCollection : GridEXCollection<GridEXColumn>
    {
        readonly GridEXTable _table;
        internal GridEXColumnCollection(GridEXTable table) { _table = table; }
        public GridEXColumn this[string key] => List.Find(c => c.Key == key);
        public GridEXColumn Add(string key) => Add(key, null, EditType.TextBox);
        public GridEXColumn Add(string key, Type type = null, EditType editType = EditType.TextBox)
        {
            var column = new GridEXColumn { Key = key, DataMember = key, EditType = editType, Table = _table };
            Add(column);
            return column;
        }
        public new void Add(GridEXColumn column) { column.Table = _table; base.Add(column); }
    }

    public class GridEXSortKey
    {
        public GridEXColumn Column { get; set; }
        public SortOrder SortOrder { get; set; } = SortOrder.Ascending;
        internal GridEXTable Table;
        public int Index => Table?.SortKeys.IndexOf(this) ?? -1;
    }

    public class GridEXGroup
    {
        internal GridEXGroupCollection Owner;
        public int Index => Owner?.IndexOf(this) ?? -1;
        public GridEXColumn Column { get; set; }
        public SortOrder SortOrder { get; set; } = SortOrder.Ascending;
    }

    public class GridEXSortKeyCollection : GridEXCollection<GridEXSortKey>
    {
        readonly GridEXTable _table;
        internal GridEXSortKeyCollection(GridEXTable table) { _table = table; }
        public new void Add(GridEXSortKey key) { key.Table = _table; base.Add(key); }
    }

    public class GridEXGroupCollection : GridEXCollection<GridEXGroup> { public new void Add(GridEXGroup group) { group.Owner = this; base.Add(group); } }

    public class GridEXTable
    {
        internal Action Changed;
        public GridEXTable()
        {
            Columns = new GridEXColumnCollection(this);
            SortKeys = new GridEXSortKeyCollection(this);
            Columns.Changed = () => Changed?.Invoke();
            SortKeys.Changed = () => Changed?.Invoke();
            Groups.Changed = () => Changed?.Invoke();
        }
        public GridEXColumnCollection Columns { get; }
        public GridEXSortKeyCollection SortKeys { get; }
        public GridEXGroupCollection Groups { get; } = new GridEXGroupCollection();
        public System.Globalization.CultureInfo Locale { get; set; }
    }

    public class GridEXRow
    {
        internal GridEXRow(int index, object dataRow) { RowIndex = index; DataRow = dataRow; }
        public int RowIndex { get; }
        /// <summary>The data source's item that the row shows (a DataRowView for a DataTable).</summary>
        public object DataRow { get; }
    }

    public class GridEXSelectedItem
    {
        readonly int _row;
        readonly object _dataRow;
        internal GridEXSelectedItem(int row, object dataRow) { _row = row; _dataRow = dataRow; }
        public RowType RowType => RowType.Record;
        public GridEXRow GetRow() => new GridEXRow(_row, _dataRow);
    }

    public class ColumnActionEventArgs : EventArgs { public ColumnActionEventArgs(GridEXColumn column) { Column = column; } public GridEXColumn Column { get; } }
    public class SizingColumnEventArgs : CancelEventArgs { public SizingColumnEventArgs(GridEXColumn column) { Column = column; } public GridEXColumn Column { get; } }
    public class GroupsChangedEventArgs : EventArgs { }
    public delegate void ColumnActionEventHandler(object sender, ColumnActionEventArgs e);
    public delegate void SizingColumnEventHandler(object sender, SizingColumnEventArgs e);
    public delegate void GroupsChangedEventHandler(object sender, GroupsChangedEventArgs e);

    public class GridEX : Panel, ISupportInitialize
    {
        readonly DataGridView _grid = new DataGridView { Dock = DockStyle.Fill, AutoGenerateColumns = false, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, AllowUserToOrderColumns = true, SelectionMode = DataGridViewSelectionMode.FullRowSelect };
        GridEXTable _root;
        object _dataSource;
        bool _building;
        InheritableBoolean _allowAddNew, _allowDelete, _allowEdit;

        public GridEX()
        {
            Controls.Add(_grid);
            RootTable = new GridEXTable();
            _grid.CellValueChanged += (s, e) => { if (_building || e.ColumnIndex < 0) return; DataChanged = true; CellValueChanged?.Invoke(this, new ColumnActionEventArgs(ColumnOf(_grid.Columns[e.ColumnIndex]))); };
            _grid.UserAddedRow += (s, e) => RecordAdded?.Invoke(this, EventArgs.Empty);
            _grid.ColumnDisplayIndexChanged += (s, e) => { if (!_building) ColumnMoved?.Invoke(this, new ColumnActionEventArgs(ColumnOf(e.Column))); };
            // In this stub the event comes after the width has already changed, and a Cancel set
            // by a handler is ignored, unlike Janus, which raises SizingColumn while the user
            // drags and lets a handler cancel it.
            _grid.ColumnWidthChanged += (s, e) => { if (!_building) SizingColumn?.Invoke(this, new SizingColumnEventArgs(ColumnOf(e.Column))); };
            // A header click sorts only the DataGridView and leaves RootTable.SortKeys unchanged
            // in this stub, unlike Janus, where the click updates the table's sort keys. With a
            // DataTable, the next Rebuild therefore puts back the sort built from the table's own
            // keys.
            _grid.Sorted += (s, e) => SortKeysChanged?.Invoke(this, EventArgs.Empty);
            _grid.DataError += (s, e) => e.ThrowException = false;
            _grid.CellFormatting += FormatValueListCell;
            _grid.MouseUp += (s, e) => OnMouseUp(e);
            _grid.MouseDown += (s, e) => OnMouseDown(e);
            _grid.DoubleClick += (s, e) => OnDoubleClick(e);
            _grid.KeyDown += (s, e) => OnKeyDown(e);
            _grid.GotFocus += (s, e) => OnGotFocus(e);
            _grid.LostFocus += (s, e) => OnLostFocus(e);
        }

        public GridEXTable RootTable
        {
            get => _root;
            set { _root = value; _root.Changed = Rebuild; Rebuild(); }
        }

        public object DataSource
        {
            get => _dataSource;
            set { _dataSource = value; Rebuild(); }
        }

        /// <summary>Makes one column per field of the data source.</summary>
        public void RetrieveStructure()
        {
            // Only a DataTable or a DataView yields columns in this stub; any other data source
            // leaves the column list untouched, unlike Janus, which reads the fields of any bound
            // list.
            var table = _dataSource as DataTable ?? (_dataSource as DataView)?.Table;
            if (table == null) return;
            RootTable.Columns.Clear();
            foreach (DataColumn c in table.Columns) RootTable.Columns.Add(c.ColumnName, c.DataType, EditType.TextBox);
        }

        public Dictionary<GridEXBuiltInText, string> BuiltInTexts { get; } = new Dictionary<GridEXBuiltInText, string>();
        public ImageList InternalImageList { get; } = new ImageList();
        public ImageSource ImageSource { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public ThemedArea ThemedAreas { get; set; }
        public GroupTotals GroupTotals { get; set; }
        public GroupMode GroupMode { get; set; }
        public TabKeyBehavior TabKeyBehavior { get; set; }
        public CellSelectionMode CellSelectionMode { get; set; }
        /// <summary>
        /// GroupByBoxVisible is only stored in this stub, and no group-by box is ever drawn.
        /// </summary>
        public bool GroupByBoxVisible { get; set; }
        public bool DataChanged { get; set; }
        public InheritableBoolean AllowRemoveColumns { get; set; }
        public InheritableBoolean RowHeaders { get => _grid.RowHeadersVisible ? InheritableBoolean.True : InheritableBoolean.False; set => _grid.RowHeadersVisible = value == InheritableBoolean.True; }
        public ScrollBars ScrollBars { get => _grid.ScrollBars; set => _grid.ScrollBars = value; }
        public SelectionMode SelectionMode { get => _grid.MultiSelect ? SelectionMode.MultipleSelection : SelectionMode.SingleSelection; set => _grid.MultiSelect = value == SelectionMode.MultipleSelection; }
        public InheritableBoolean AllowAddNew { get => _allowAddNew; set { _allowAddNew = value; ApplyEditing(); } }
        public InheritableBoolean AllowDelete { get => _allowDelete; set { _allowDelete = value; ApplyEditing(); } }
        public InheritableBoolean AllowEdit { get => _allowEdit; set { _allowEdit = value; ApplyEditing(); } }

        public int RowCount => _grid.Rows.Count - (_grid.AllowUserToAddRows ? 1 : 0);
        public int RecordCount => RowCount;
        public int Row
        {
            get => _grid.CurrentCell?.RowIndex ?? -1;
            set { if (value >= 0 && value < _grid.Rows.Count) _grid.CurrentCell = _grid.Rows[value].Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible); }
        }
        public int Col
        {
            get => _grid.CurrentCell?.ColumnIndex ?? -1;
            set { var r = _grid.CurrentCell?.RowIndex ?? -1; if (r >= 0 && value >= 0 && value < _grid.Columns.Count) _grid.CurrentCell = _grid.Rows[r].Cells[value]; }
        }
        public GridEXColumn CurrentColumn => _grid.CurrentCell == null ? null : ColumnOf(_grid.Columns[_grid.CurrentCell.ColumnIndex]);
        public GridEXSelectedItem[] SelectedItems =>
            _grid.SelectedRows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow).OrderBy(r => r.Index).Select(r => new GridEXSelectedItem(r.Index, r.DataBoundItem)).ToArray();

        public GridArea HitTest() { var p = PointToClient(Cursor.Position); return HitTest(p.X, p.Y); }
        public GridArea HitTest(int x, int y)
        {
            var info = _grid.HitTest(x, y);
            switch (info.Type)
            {
                case DataGridViewHitTestType.Cell: return GridArea.Cell;
                case DataGridViewHitTestType.ColumnHeader: return GridArea.ColumnsHeader;
                case DataGridViewHitTestType.RowHeader: return GridArea.RowHeader;
                default: return GridArea.Background;
            }
        }

        /// <summary>
        /// Both methods do nothing in this stub, since it draws no group rows; in Janus they
        /// collapse or expand every group row.
        /// </summary>
        public void CollapseGroups() { }
        public void ExpandGroups() { }
        public override void Refresh() { _grid.Refresh(); base.Refresh(); }
        public void BeginInit() { }
        public void EndInit() { }

        public event ColumnActionEventHandler CellValueChanged;
        public event ColumnActionEventHandler ColumnMoved;
        /// <summary>
        /// ColumnVisibleChanged and GroupsChanged are never raised in this stub, unlike Janus,
        /// which raises them when the user hides a column or changes the grouping.
        /// </summary>
        public event ColumnActionEventHandler ColumnVisibleChanged;
        public event SizingColumnEventHandler SizingColumn;
        public event GroupsChangedEventHandler GroupsChanged;
        public event EventHandler SortKeysChanged;
        public event EventHandler RecordAdded;

        GridEXColumn ColumnOf(DataGridViewColumn shown) => RootTable.Columns.Cast<GridEXColumn>().FirstOrDefault(c => c.Shown == shown);

        void ApplyEditing()
        {
            _grid.ReadOnly = _allowEdit != InheritableBoolean.True;
            _grid.AllowUserToAddRows = _allowAddNew == InheritableBoolean.True;
            _grid.AllowUserToDeleteRows = _allowDelete == InheritableBoolean.True;
        }

        void FormatValueListCell(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var column = e.ColumnIndex >= 0 ? ColumnOf(_grid.Columns[e.ColumnIndex]) : null;
            if (column == null || column.ValueList.Count == 0 || _grid.Columns[e.ColumnIndex] is DataGridViewComboBoxColumn) return;
            var item = column.ValueList.Cast<GridEXValueListItem>().FirstOrDefault(i => Equals(Convert.ToString(i.Value), Convert.ToString(e.Value)));
            if (item != null) { e.Value = item.Text; e.FormattingApplied = true; }
        }

        /// <summary>Shows the root table's columns over the data source, sorted by groups then sort keys.</summary>
        void Rebuild()
        {
            _building = true;
            try
            {
                _grid.DataSource = null;
                _grid.Columns.Clear();
                foreach (GridEXColumn c in RootTable.Columns)
                {
                    DataGridViewColumn shown;
                    if (c.ValueList.Count > 0 && (c.HasValueList || c.EditType == EditType.DropDownList))
                    {
                        var combo = new DataGridViewComboBoxColumn { ValueMember = "Value", DisplayMember = "Text" };
                        combo.DataSource = c.ValueList.Cast<GridEXValueListItem>().ToList();
                        shown = combo;
                    }
                    else shown = new DataGridViewTextBoxColumn();
                    shown.DataPropertyName = c.DataMember ?? c.Key;
                    shown.Name = c.Key;
                    shown.HeaderText = c.Caption;
                    shown.Width = Math.Max(c.Width, 5);
                    shown.Visible = c.Visible;
                    shown.ReadOnly = c.EditType == EditType.NoEdit;
                    shown.DefaultCellStyle.Format = c.FormatString;
                    shown.DefaultCellStyle.Alignment = c.TextAlignment == TextAlignment.Far ? DataGridViewContentAlignment.MiddleRight :
                        c.TextAlignment == TextAlignment.Center ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
                    c.Shown = shown;
                    _grid.Columns.Add(shown);
                }
                var table = _dataSource as DataTable;
                if (table != null)
                {
                    var sort = RootTable.Groups.Cast<GridEXGroup>().Select(g => Tuple.Create(g.Column, g.SortOrder))
                        .Concat(RootTable.SortKeys.Cast<GridEXSortKey>().Select(k => Tuple.Create(k.Column, k.SortOrder)))
                        .Where(t => t.Item1 != null && table.Columns.Contains(t.Item1.Key))
                        .Select(t => "[" + t.Item1.Key + "]" + (t.Item2 == SortOrder.Descending ? " DESC" : ""));
                    table.DefaultView.Sort = string.Join(", ", sort);
                    _grid.DataSource = table.DefaultView;
                }
                else _grid.DataSource = _dataSource;
            }
            finally { _building = false; }
        }
    }
}

namespace Janus.Windows.GridEX.EditControls
{
    public class EditBox : TextBox
    {
        public Janus.Windows.GridEX.TextAlignment TextAlignment
        {
            get => TextAlign == HorizontalAlignment.Right ? Janus.Windows.GridEX.TextAlignment.Far : TextAlign == HorizontalAlignment.Center ? Janus.Windows.GridEX.TextAlignment.Center : Janus.Windows.GridEX.TextAlignment.Near;
            set => TextAlign = value == Janus.Windows.GridEX.TextAlignment.Far ? HorizontalAlignment.Right : value == Janus.Windows.GridEX.TextAlignment.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
        }
        public Janus.Windows.GridEX.VisualStyle VisualStyle { get; set; }
        public Size AutoScrollMargin { get; set; }
        public Size AutoScrollMinSize { get; set; }
    }
}
