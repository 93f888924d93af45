// Framework stand-in: the suite's business objects (RalleRix.CDataObject with its EvmeVio sections,
// data set, members and values) over the company database. A data object's key names its header
// table; the header's members are the table's columns, its ID member the first column (the table's
// identity). OpenObject reads the rows that the criteria select, in ID order, "?" marks filled from
// Parameters; a member's value is its column in the data set's current row. Save writes the current
// row back (a new one, from Add, inserted), Delete removes it, both with parameters.
// A detail section is a table named after the header's table, less its "Hdr", and a word (CustContact
// for Cust, InvoiDet for InvoiHdr) whose link column holds the ID of the header row it hangs from:
// Ex, its own name less "Det", Id (InvoiDet's ExInvoiId, ItemKitDet's ExItemKitId for Item), else
// ExID (CustContact, AssemblyDet); it is reached by its name.
// Its data set holds the rows of the header's current row, and saving the header saves them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;

namespace Tordezo.Stubs.Framework
{
    public class CDataObjectClass : RalleRix.CDataObject
    {
        readonly ISectionsClass _sections;

        internal CDataObjectClass(CConnectionClass connection, string key)
        {
            ID = key;
            Name = key;
            _sections = new ISectionsClass(new ISectionClass(connection, key, EvmeVio.SectionArea.saHeader));
        }

        /// <summary>A data object with no table of its own: its sections are the add-ins' tables, by name.</summary>
        internal CDataObjectClass(CConnectionClass connection, string key, bool addinSections)
        {
            ID = key;
            Name = key;
            _sections = new ISectionsClass(new ISectionClass(key), null, connection);
        }

        public string ID { get; private set; }
        public string Name { get; private set; }
        public EvmeVio.ISections Sections { get { return _sections; } }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CDataObject.Save() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDataObject.LoadFromXML(ref global::System.String XML) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDataObject.IsCustomized() { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>The header section, and the detail sections (a table-based object has none).</summary>
    public class ISectionsClass : EvmeVio.ISections
    {
        readonly List<EvmeVio.ISection> _sections = new List<EvmeVio.ISection>();
        readonly EvmeVio.ISection _header;
        readonly ISectionClass _owner;
        readonly CConnectionClass _addins;

        /// <summary>
        /// The sections; a name none of them has is looked up among the owner's details, or, for a
        /// data object with no table of its own, among the add-ins' tables.
        /// </summary>
        internal ISectionsClass(EvmeVio.ISection header, ISectionClass owner = null, CConnectionClass addins = null)
        {
            _header = header;
            _addins = addins;
            _owner = owner ?? header as ISectionClass;
            if (header != null)
                _sections.Add(header);
        }

        public EvmeVio.ISection Header { get { return _header; } }

        /// <summary>Adds a document's lines section (see ValraTro/AccountingDocuments.cs).</summary>
        internal void AddDetail(EvmeVio.ISection detail)
        {
            _sections.Add(detail);
        }
        /// <summary>The details: the sections added besides the header, then the owner's detail tables.</summary>
        public EvmeVio.ISections Details
        {
            get
            {
                var details = _owner == null ? new ISectionsClass(null) : (ISectionsClass)_owner.Details;
                foreach (EvmeVio.ISection section in _sections)
                    if (section != _header && details[section.Name] == null)
                        details.AddDetail(section);
                return details;
            }
        }
        public int Count { get { return _sections.Count; } }

        /// <summary>A section by its position, or by its name (case does not matter); Nothing when none.</summary>
        public EvmeVio.ISection this[object Index]
        {
            get
            {
                if (Index is string)
                    return _sections.Find(s => string.Equals(s.Name, (string)Index, StringComparison.OrdinalIgnoreCase))
                        ?? (_owner == null ? null : _owner.Detail((string)Index)) ?? AddinSection((string)Index);
                int i = Convert.ToInt32(Index);
                return i >= 0 && i < _sections.Count ? _sections[i] : null;
            }
        }

        /// <summary>The add-in's table of that name as a section; Nothing when the database has none.</summary>
        EvmeVio.ISection AddinSection(string name)
        {
            if (_addins == null)
                return null;
            try
            {
                var section = new ISectionClass(_addins, name, EvmeVio.SectionArea.saDetail);
                _sections.Add(section);
                return section;
            }
            catch (Exception)
            {
                return null;
            }
        }

        public IEnumerator GetEnumerator()
        {
            return _sections.GetEnumerator();
        }

        #region Declared by the interfaces, not called: they throw
        void global::EvmeVio._ISections.Add(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._ISections.Clear() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._ISections.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>A section; it also answers as its data set, as the core's section object does.</summary>
    public class ISectionClass : EvmeVio.ISection, EvmeVio.IDataSet
    {
        readonly IMembersClass _members;
        readonly IDataSetClass _dataSet;
        readonly CConnectionClass _connection;
        readonly Dictionary<string, ISectionClass> _details = new Dictionary<string, ISectionClass>(StringComparer.OrdinalIgnoreCase);
        ISectionClass _parent;

        /// <summary>The members are the table's columns, read from the database's answer to an empty select.</summary>
        internal ISectionClass(CConnectionClass connection, string table, EvmeVio.SectionArea area)
        {
            _connection = connection;
            Name = table;
            Area = area;
            _members = new IMembersClass(this);
            _dataSet = new IDataSetClass(connection, this);
            foreach (DataColumn column in connection.Fill("SELECT * FROM " + Quoted(table) + " WHERE 1 = 0", -1, null).Columns)
                _members.Add(new IMemberClass(_dataSet, column, _members.Count == 0));
        }

        /// <summary>A section over no table: it has no members and its data set no rows.</summary>
        internal ISectionClass(string name)
        {
            Name = name;
            Area = EvmeVio.SectionArea.saHeader;
            _members = new IMembersClass(this);
            _dataSet = new IDataSetClass(null, this);
        }

        internal static string Quoted(string name)
        {
            return "[" + name.Replace("]", "]]") + "]";
        }

        public string Name { get; private set; }
        public EvmeVio.SectionArea Area { get; private set; }
        /// <summary>The section's data set; a detail's follows its header's current row.</summary>
        public EvmeVio.IDataSet DataSet { get { if (_parent != null) _dataSet.FollowParent(); return _dataSet; } }
        public EvmeVio.IMembers Members { get { return _members; } }
        /// <summary>The section sets no permissions of its own: security decides from the user's.</summary>
        public EvmeVio.IPermissions Permissions { get { return null; } }
        /// <summary>The stand-in's tables keep no unique indexes besides their IDs: the section lists none.</summary>
        public EvmeVio.IIndexes Indexes { get { return new IIndexesClass(); } }
        /// <summary>The section is described by its table's name.</summary>
        public string Description { get { return Name; } }
        /// <summary>A header section hangs from no other record; a detail from its header's, by its link column.</summary>
        public EvmeVio.IMember RelationMember { get; private set; }

        /// <summary>The header the detail hangs from; Nothing for a header.</summary>
        internal ISectionClass ParentSection { get { return _parent; } }

        /// <summary>The header's detail section of that name; Nothing when the database has no such detail table.</summary>
        internal ISectionClass Detail(string name)
        {
            ISectionClass detail;
            if (_details.TryGetValue(name, out detail))
                return detail;
            string stem = Name.EndsWith("Hdr", StringComparison.OrdinalIgnoreCase) ? Name.Substring(0, Name.Length - 3) : Name;
            if (_connection == null || _parent != null || name.Length <= stem.Length || !name.StartsWith(stem, StringComparison.OrdinalIgnoreCase))
                return null;
            try
            {
                detail = new ISectionClass(_connection, name, EvmeVio.SectionArea.saDetail);
            }
            catch (Exception)
            {
                return null;
            }
            string word = name.EndsWith("Det", StringComparison.OrdinalIgnoreCase) ? name.Substring(0, name.Length - 3) : name;
            detail.RelationMember = detail._members["Ex" + word + "Id"] ?? detail._members["ExID"];
            if (detail.RelationMember == null)
                return null;
            detail._parent = this;
            _details[name] = detail;
            return detail;
        }

        /// <summary>Writes the changed current rows of the details, under the header's current row.</summary>
        internal void SaveDetails()
        {
            EvmeVio.IDataValidationError error = null;
            foreach (ISectionClass detail in _details.Values)
                if (detail._dataSet.CurrentRow != null && detail._dataSet.CurrentRow.RowState != DataRowState.Unchanged)
                    detail._dataSet.Save(0, ref error);
        }

        /// <summary>The ID member: the table's first column.</summary>
        internal IMemberClass IDMember { get { return (IMemberClass)_members[0]; } }

        #region The section's data set
        EvmeVio.IDataSet D { get { return DataSet; } }
        bool EvmeVio._IDataSet.EOF { get { return D.EOF; } }
        int EvmeVio._IDataSet.Count { get { return D.Count; } }
        EvmeVio.ISection EvmeVio._IDataSet.Section { get { return this; } }
        int EvmeVio._IDataSet.Position { get { return D.Position; } set { D.Position = value; } }
        LormeVio.CProperties EvmeVio._IDataSet.Properties { get { return D.Properties; } }
        bool EvmeVio._IDataSet.Add() { return D.Add(); }
        bool EvmeVio._IDataSet.Delete(ref EvmeVio.IDataValidationError DataValidationError) { return D.Delete(ref DataValidationError); }
        bool EvmeVio._IDataSet.MovePrevious() { return D.MovePrevious(); }
        bool EvmeVio._IDataSet.MoveNext() { return D.MoveNext(); }
        bool EvmeVio._IDataSet.MoveFirst() { return D.MoveFirst(); }
        bool EvmeVio._IDataSet.MoveLast() { return D.MoveLast(); }
        void EvmeVio._IDataSet.Find(string Field, object Value) { D.Find(Field, Value); }
        bool EvmeVio._IDataSet.OpenObject(EvmeVio.OpenModeEnum OpenMode, string Criterias, int ParentID, string CustomSelect, EvmeVio.OpenOptionsEnum OpenOptions, object Parameters, bool KeySetMode) { return D.OpenObject(OpenMode, Criterias, ParentID, CustomSelect, OpenOptions, Parameters, KeySetMode); }
        void EvmeVio._IDataSet.CloseObject() { D.CloseObject(); }
        bool EvmeVio._IDataSet.Refresh() { return D.Refresh(); }
        bool EvmeVio._IDataSet.Resync(EvmeVio.DataSetResyncEnum ResyncValues, bool ResyncAll) { return D.Resync(ResyncValues, ResyncAll); }
        bool EvmeVio._IDataSet.Save(int ID, ref EvmeVio.IDataValidationError DataValidationError) { return D.Save(ID, ref DataValidationError); }
        bool EvmeVio._IDataSet.Cancel() { return D.Cancel(); }
        bool EvmeVio._IDataSet.CancelUpdate() { return D.CancelUpdate(); }
        void EvmeVio._IDataSet.Sort(string Field) { D.Sort(Field); }
        bool EvmeVio._IDataSet.Validate(bool Final, ref EvmeVio.IDataValidationError DataValidationError, bool CurrentOnly) { return D.Validate(Final, ref DataValidationError, CurrentOnly); }
        bool EvmeVio._IDataSet.ResolveConflicts(ref EvmeVio.CConflicts Conflicts) { return D.ResolveConflicts(ref Conflicts); }
        #endregion

        #region Declared by the interfaces, not called: they throw
        global::EvmeVio.ISections global::EvmeVio._ISection.Details { get { return Details; } }
        global::EvmeVio.ISection global::EvmeVio._ISection.Parent { get { return Parent; } }
        global::System.Boolean global::EvmeVio._ISection.IsCustomized() { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISection global::EvmeVio._ISection.SubSection(global::System.Boolean Open) { throw new global::System.NotImplementedException(); }
        #endregion
        /// <summary>
        /// The header's detail sections: the database's tables that are its details (see Detail), in
        /// the order of their names; others are reached by name.
        /// </summary>
        public virtual global::EvmeVio.ISections Details
        {
            get
            {
                var details = new ISectionsClass(null, this);
                if (_connection != null && _parent == null)
                    foreach (string table in _connection.TableNames())
                    {
                        ISectionClass detail = Detail(table);
                        if (detail != null)
                            details.AddDetail(detail);
                    }
                return details;
            }
        }
        public virtual global::EvmeVio.ISection Parent { get { return _parent; } }
        public virtual global::EvmeVio.ISection SubSection(bool Open = false) { throw new System.NotImplementedException(); }
    }

    public class IDataSetClass : EvmeVio.IDataSet
    {
        readonly CConnectionClass _connection;
        readonly ISectionClass _section;
        DataTable _rows = new DataTable();
        int _position;

        internal IDataSetClass(CConnectionClass connection, ISectionClass section)
        {
            _connection = connection;
            _section = section;
        }

        public EvmeVio.ISection Section { get { return _section; } }
        public int Count { get { return _rows.Rows.Count; } }
        public bool EOF { get { return _position >= _rows.Rows.Count; } }

        /// <summary>The current row; Nothing at EOF or while closed.</summary>
        internal DataRow CurrentRow { get { return EOF || _position < 0 ? null : _rows.Rows[_position]; } }

        public bool OpenObject(EvmeVio.OpenModeEnum OpenMode, string Criterias = "", int ParentID = 0, string CustomSelect = "", EvmeVio.OpenOptionsEnum OpenOptions = default(EvmeVio.OpenOptionsEnum), object Parameters = null, bool KeySetMode = false)
        {
            string sql = "SELECT * FROM " + ISectionClass.Quoted(_section.Name);
            // A detail opens the rows of the given parent, else of its header's current row, if any.
            _openedFor = ParentID != 0 ? (object)ParentID : ParentIDValue();
            if (_section.ParentSection != null && _openedFor != null)
            {
                var values = new ArrayList { _openedFor };
                if (Parameters is Array) values.AddRange((Array)Parameters);
                else if (Parameters != null && !(Parameters is System.Reflection.Missing)) values.Add(Parameters);
                Parameters = values.ToArray();
                Criterias = ISectionClass.Quoted(_section.RelationMember.Name) + " = ?" + (string.IsNullOrEmpty(Criterias) ? "" : " AND (" + Criterias + ")");
            }
            if (!string.IsNullOrEmpty(Criterias))
                sql += " WHERE " + Criterias;
            sql += " ORDER BY " + ISectionClass.Quoted(_section.IDMember.Name);
            _rows = _connection.Fill(sql, -1, Parameters);
            _position = 0;
            return true;
        }

        object _openedFor;

        /// <summary>The ID of the header's current row, for a detail; Nothing when there is none.</summary>
        object ParentIDValue()
        {
            ISectionClass parent = _section.ParentSection;
            DataRow row = parent == null ? null : ((IDataSetClass)parent.DataSet).CurrentRow;
            return row == null || row.IsNull(parent.IDMember.Name) ? null : row[parent.IDMember.Name];
        }

        /// <summary>A detail moved to another header row opens that row's details, unless its own rows have changes.</summary>
        internal void FollowParent()
        {
            object id = ParentIDValue();
            if (Equals(Convert.ToString(id), Convert.ToString(_openedFor)) || (_rows.GetChanges() != null && _rows.GetChanges().Rows.Count > 0))
                return;
            if (id == null)
                CloseObject();
            else
                OpenObject(EvmeVio.OpenModeEnum.omDefault);
        }

        public void CloseObject()
        {
            _rows = new DataTable();
            _position = 0;
        }

        public bool MoveFirst() { _position = 0; return !EOF; }
        public bool MoveNext() { if (!EOF) _position++; return !EOF; }
        public bool MovePrevious() { _position = Math.Max(_position - 1, 0); return !EOF; }
        public bool MoveLast() { _position = Math.Max(_rows.Rows.Count - 1, 0); return !EOF; }

        /// <summary>The current row's position, from 1.</summary>
        public int Position { get { return _position + 1; } set { _position = value - 1; } }

        /// <summary>A new row at the end, made the current one; its values are set through its members.</summary>
        public bool Add()
        {
            if (_rows.Columns.Count == 0)
                _rows = _connection.Fill("SELECT * FROM " + ISectionClass.Quoted(_section.Name) + " WHERE 1 = 0", -1, null);
            _rows.Rows.Add(_rows.NewRow());
            _position = _rows.Rows.Count - 1;
            return true;
        }

        /// <summary>
        /// Writes the current row to the section's table: a row made by Add is inserted and given
        /// the ID the table numbered it with, another one is updated by its ID.
        /// </summary>
        public bool Save(int ID, ref EvmeVio.IDataValidationError DataValidationError)
        {
            DataRow row = CurrentRow;
            if (row == null)
                return false;
            if (Saving != null)
                Saving(this);
            if (_section.ParentSection != null && row.IsNull(_section.RelationMember.Name))
                row[_section.RelationMember.Name] = ParentIDValue() ?? DBNull.Value;
            // A table that keeps its rows' stamp gets the time of the write (OLE Automation date, UTC).
            if (_rows.Columns.Contains("SolmelioStamp"))
                row["SolmelioStamp"] = DateTime.UtcNow.ToOADate();
            string id = _section.IDMember.Name;
            var names = new List<string>();
            var values = new List<object>();
            foreach (DataColumn column in _rows.Columns)
            {
                if (string.Equals(column.ColumnName, id, StringComparison.OrdinalIgnoreCase)) continue;
                names.Add(ISectionClass.Quoted(column.ColumnName));
                values.Add(row[column]);
            }
            if (row.RowState == DataRowState.Added)
            {
                _connection.NonQuery("INSERT INTO " + ISectionClass.Quoted(_section.Name) + " (" + string.Join(", ", names) + ") VALUES ("
                    + string.Join(", ", names.ConvertAll(n => "?")) + ")", values.ToArray());
                row[id] = Convert.ChangeType(_connection.Scalar("SELECT SCOPE_IDENTITY()"), _rows.Columns[id].DataType);
            }
            else
            {
                values.Add(row[id]);
                _connection.NonQuery("UPDATE " + ISectionClass.Quoted(_section.Name) + " SET " + string.Join(", ", names.ConvertAll(n => n + " = ?"))
                    + " WHERE " + ISectionClass.Quoted(id) + " = ?", values.ToArray());
            }
            row.AcceptChanges();
            _section.SaveDetails();
            if (Saved != null)
                Saved(this);
            return true;
        }

        /// <summary>A document's own work before and after its row is written (ValraTro/AccountingDocuments.cs).</summary>
        internal Action<IDataSetClass> Saving, Saved;

        internal CConnectionClass Connection { get { return _connection; } }

        /// <summary>Deletes the current row from the section's table; the data set keeps it until it is opened again.</summary>
        public bool Delete(ref EvmeVio.IDataValidationError DataValidationError)
        {
            DataRow row = CurrentRow;
            if (row == null)
                return false;
            _connection.NonQuery("DELETE FROM " + ISectionClass.Quoted(_section.Name) + " WHERE " + ISectionClass.Quoted(_section.IDMember.Name) + " = ?", row[_section.IDMember.Name]);
            return true;
        }

        readonly CPropertiesClass _properties = new CPropertiesClass();

        /// <summary>Properties the callers hang on the data set.</summary>
        public LormeVio.CProperties Properties { get { return _properties; } }

        #region Declared by the interfaces, not called: they throw
        void global::EvmeVio._IDataSet.Find(global::System.String Field, global::System.Object Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.Refresh() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.Resync(global::EvmeVio.DataSetResyncEnum ResyncValues, global::System.Boolean ResyncAll) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.Cancel() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.CancelUpdate() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IDataSet.Sort(global::System.String Field) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.Validate(global::System.Boolean Final, ref global::EvmeVio.IDataValidationError DataValidationError, global::System.Boolean CurrentOnly) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IDataSet.ResolveConflicts(ref global::EvmeVio.CConflicts Conflicts) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    public class IMembersClass : EvmeVio.IMembers
    {
        readonly List<EvmeVio.IMember> _members = new List<EvmeVio.IMember>();

        internal IMembersClass(EvmeVio.ISection section)
        {
            Section = section;
        }

        /// <summary>The section the members belong to.</summary>
        public EvmeVio.ISection Section { get; private set; }

        internal int Count { get { return _members.Count; } }

        /// <summary>A member by its position, or by its name (case does not matter); Nothing when none.</summary>
        public EvmeVio.IMember this[object Index]
        {
            get
            {
                if (Index is string)
                    return _members.Find(m => string.Equals(m.Name, (string)Index, StringComparison.OrdinalIgnoreCase));
                int i = Convert.ToInt32(Index);
                return i >= 0 && i < _members.Count ? _members[i] : null;
            }
        }

        public void Add(EvmeVio.IMember Member)
        {
            _members.Add(Member);
        }

        public IEnumerator GetEnumerator()
        {
            return _members.GetEnumerator();
        }

        #region Declared by the interfaces, not called: they throw
        global::EvmeVio.IMember global::EvmeVio._IMembers.get_MemberFromSourceField(global::System.String SourceField) { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IMembers.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IMembers.Clear() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IMembers.Sort(global::EvmeVio.MembersSortKey SortKey) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IMember global::EvmeVio._IMembers.MemberFromSourceField(global::System.String SourceField) { throw new global::System.NotImplementedException(); }
        #endregion
        public virtual global::EvmeVio.IMember MemberFromSourceField(string SourceField) { throw new System.NotImplementedException(); }
    }

    /// <summary>A column of the section's table, shown and serialized as a system field.</summary>
    public class IMemberClass : EvmeVio.IMember
    {
        readonly IValueClass _value;

        internal IMemberClass(IDataSetClass dataSet, DataColumn column, bool isID)
        {
            Name = column.ColumnName;
            DataType = isID ? EvmeVio.DataTypeEnum.dtIdentity : DataTypeOf(column.DataType);
            _value = new IValueClass(dataSet, column.ColumnName);
            _dataSet = dataSet;
            Required = !column.AllowDBNull;
        }

        readonly IDataSetClass _dataSet;

        /// <summary>The member is described by its column's name.</summary>
        public string Description { get { return Name; } }
        public string FullName { get { return Section.Name + "." + Name; } }
        public EvmeVio.ISection Section { get { return _dataSet.Section; } }
        public bool Required { get; set; }
        /// <summary>The stand-in's company sets no field permissions: every column can be edited.</summary>
        public bool AllowEdit { get { return true; } }
        public bool Hidden { get { return false; } }
        public bool IsRTF { get { return false; } }
        /// <summary>No decimal limit is kept for a column.</summary>
        public int MaxLen { get { return 0; } }
        /// <summary>The column is shown in its data type's own format.</summary>
        public string OutputFormat { get { return ""; } }

        static EvmeVio.DataTypeEnum DataTypeOf(Type type)
        {
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Boolean: return EvmeVio.DataTypeEnum.dtBoolean;
                case TypeCode.Byte: return EvmeVio.DataTypeEnum.dtTinyInt;
                case TypeCode.Int16: return EvmeVio.DataTypeEnum.dtSmallInt;
                case TypeCode.Int32: return EvmeVio.DataTypeEnum.dtInteger;
                case TypeCode.Int64: return EvmeVio.DataTypeEnum.dtBigInt;
                case TypeCode.Single: return EvmeVio.DataTypeEnum.dtReal;
                case TypeCode.Double: return EvmeVio.DataTypeEnum.dtFloat;
                case TypeCode.Decimal: return EvmeVio.DataTypeEnum.dtNumeric;
                case TypeCode.DateTime: return EvmeVio.DataTypeEnum.dtDateTime;
                case TypeCode.String: return EvmeVio.DataTypeEnum.dtVarchar;
            }
            if (type == typeof(Guid)) return EvmeVio.DataTypeEnum.dtUniqueIdentifier;
            if (type == typeof(byte[])) return EvmeVio.DataTypeEnum.dtBinary;
            return EvmeVio.DataTypeEnum.dtUnknown;
        }

        public string Name { get; private set; }
        public string SourceField { get { return Name; } }
        public EvmeVio.DataTypeEnum DataType { get; private set; }
        public EvmeVio.MemberTypeEnum MemberType { get { return EvmeVio.MemberTypeEnum.mtSystemField; } }
        public bool AllowView { get { return true; } }
        public string DataSource { get { return ""; } }
        public EvmeVio.IValue Value { get { return _value; } }

        /// <summary>A column relates to no other record: its subsection holds none.</summary>
        public EvmeVio.ISection SubSection(bool AutoLoad = true)
        {
            return new ISectionClass(Name);
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::EvmeVio._IMember.HasDefault { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::System.Object global::EvmeVio._IMember.DefaultValue { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        global::EvmeVio.IMember global::EvmeVio._IMember.GetClone() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IMember.CopyMember(global::EvmeVio.IMember SourceMember) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::EvmeVio._IMember.IsCustomized() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IMember.Refresh(global::System.Boolean CurrentOnly) { throw new global::System.NotImplementedException(); }
        #endregion
        public virtual bool HasDefault { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
        public virtual object DefaultValue { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
    }

    public class IValueClass : EvmeVio.IValue
    {
        readonly IDataSetClass _dataSet;
        readonly string _column;

        internal IValueClass(IDataSetClass dataSet, string column)
        {
            _dataSet = dataSet;
            _column = column;
        }

        /// <summary>The column in the current row; Nothing for a null or when there is no current row.</summary>
        public object CurrentValue
        {
            get
            {
                DataRow row = _dataSet.CurrentRow;
                return row == null || row.IsNull(_column) ? null : row[_column];
            }
            set
            {
                DataRow row = _dataSet.CurrentRow;
                if (row != null)
                    row[_column] = value ?? DBNull.Value;
            }
        }

        public bool IsNull { get { return CurrentValue == null; } }
        /// <summary>The value as text, empty for a null.</summary>
        public object FormattedValue { get { return Convert.ToString(CurrentValue); } }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::EvmeVio._IValue.CopyValue(global::EvmeVio.IValue Source) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>The indexes of a section (none).</summary>
    public class IIndexesClass : EvmeVio.IIndexes
    {
        public IEnumerator GetEnumerator()
        {
            return new List<EvmeVio.IIndex>().GetEnumerator();
        }

        #region Declared by the interfaces, not called: they throw
        global::EvmeVio.IIndexes global::EvmeVio._IIndexes.GetClone() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IIndexes.Add(global::EvmeVio.IIndex Item) { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IIndexes.Clear() { throw new global::System.NotImplementedException(); }
        void global::EvmeVio._IIndexes.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
