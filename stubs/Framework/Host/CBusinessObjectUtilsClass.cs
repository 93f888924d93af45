// Framework stand-in: the business object utilities of the suite (RalleRix.CBusinessObjectUtils):
// the data objects of the open company database (see DataObjects.cs), their list, and their sections' IDs.
namespace Tordezo.Stubs.Framework
{
    public class CBusinessObjectUtilsClass : RalleRix.CBusinessObjectUtils
    {
        readonly CApplicationClass _application;
        const string ParametersSheet = "{1219AC89-7A42-4148-B91C-B5140ED52978}";

        internal CBusinessObjectUtilsClass(CApplicationClass application)
        {
            _application = application;
        }

        /// <summary>
        /// The data object whose header is the table the key names; Nothing when the database has
        /// no such table, as for a data object that no add-in installed. The company's parameters
        /// sheet has no table of its own here: its sections are the tables that add-ins install into
        /// it (the API's x278344156_API).
        /// </summary>
        public RalleRix.CDataObject GetDataObject(string DataObjectKey)
        {
            if (DataObjectKey == ParametersSheet)
                return new CDataObjectClass((CConnectionClass)_application.Database.Connection, DataObjectKey, true);
            if (GetDataObjectIDFromSectionName(DataObjectKey) == "")
                return null;
            return AccountingDocuments.Attach(new CDataObjectClass((CConnectionClass)_application.Database.Connection, DataObjectKey));
        }

        /// <summary>The description of a data object in the list of data objects: its key.</summary>
        class CDataObjectInfoClass : RalleRix.CDataObjectInfo
        {
            readonly CBusinessObjectUtilsClass _utils;

            internal CDataObjectInfoClass(CBusinessObjectUtilsClass utils, string id)
            {
                _utils = utils;
                ID = id;
            }

            public string ID { get; private set; }
            public string Description { get { return ID; } }
            public RalleRix.CDataObject GetDataObject() { return _utils.GetDataObject(ID); }
        }

        /// <summary>The name of the section's ID member.</summary>
        public string GetSectionIDName(EvmeVio.ISection Section)
        {
            return ((ISectionClass)Section).IDMember.Name;
        }

        /// <summary>The detail's column that holds its header row's ID; empty for a header.</summary>
        public string GetDetailRelationFieldName(EvmeVio.ISection Section)
        {
            EvmeVio.IMember relation = Section.RelationMember;
            return relation == null ? "" : relation.Name;
        }

        /// <summary>The ID of the section's current row.</summary>
        public int GetSectionIDValue(EvmeVio.ISection Section)
        {
            return System.Convert.ToInt32(((ISectionClass)Section).IDMember.Value.CurrentValue);
        }

        /// <summary>The section's member of that name (case does not matter); Nothing when none.</summary>
        public EvmeVio.IMember GetMember(EvmeVio.ISection Section, string MemberName)
        {
            if (Section == null) return null;
            // A member may also be named by its full name, "Section.Member".
            if (MemberName != null && MemberName.StartsWith(Section.Name + ".", System.StringComparison.OrdinalIgnoreCase))
                MemberName = MemberName.Substring(Section.Name.Length + 1);
            return Section.Members[MemberName];
        }

        /// <summary>Whether values of the data type are numbers.</summary>
        public bool IsNumericDataType(EvmeVio.DataTypeEnum Value)
        {
            switch (Value)
            {
                case EvmeVio.DataTypeEnum.dtTinyInt: case EvmeVio.DataTypeEnum.dtSmallInt: case EvmeVio.DataTypeEnum.dtInteger:
                case EvmeVio.DataTypeEnum.dtBigInt: case EvmeVio.DataTypeEnum.dtIdentity: case EvmeVio.DataTypeEnum.dtNumeric:
                case EvmeVio.DataTypeEnum.dtMoney: case EvmeVio.DataTypeEnum.dtFloat: case EvmeVio.DataTypeEnum.dtReal:
                    return true;
            }
            return false;
        }

        /// <summary>
        /// The data object whose header is the company database's table of that name (its key is the
        /// table's name); empty when the database has no such table.
        /// </summary>
        public string GetDataObjectIDFromSectionName(string SectionName, string ExternalConnectionString = "")
        {
            try
            {
                ((CConnectionClass)_application.Database.Connection).Fill("SELECT * FROM " + ISectionClass.Quoted(SectionName) + " WHERE 1 = 0", -1, null);
                return SectionName;
            }
            catch (System.Exception)
            {
                return "";
            }
        }

        /// <summary>
        /// The prefix of the customer's own objects comes with the customer's licence: without a
        /// licence there is none.
        /// </summary>
        public string CustomPrefix { get { return string.Empty; } }

        /// <summary>
        /// The data objects of the open company database: one for each of its tables, as the
        /// database's catalog lists them, in the order of their names.
        /// </summary>
        public VBA.Collection GetDataObjectsInfo()
        {
            var list = new CollectionClass();
            foreach (string table in ((CConnectionClass)_application.Database.Connection).TableNames())
                list.Add(new CDataObjectInfoClass(this, table), table);
            return list;
        }

        /// <summary>The data objects of the open company database: one for each of its tables.</summary>
        public RalleRix.CDataObjects GetDataObjects(LormeVio.IProgress Progress = null, SysaFen.CConnection Connection = null)
        {
            var objects = new CDataObjectsClass();
            foreach (RalleRix.CDataObjectInfo info in GetDataObjectsInfo())
                objects.Add(info.GetDataObject());
            return objects;
        }

        /// <summary>A member's name as a text shows it: a full name, "Section.Member", without its section.</summary>
        public string FormatMemberName(string Name)
        {
            return Name.Substring(Name.LastIndexOf('.') + 1);
        }

        /// <summary>A section's name as a text shows it: its table's name.</summary>
        public string FormatSectionName(string Name)
        {
            return Name;
        }

        #region Declared by the interfaces, not called: they throw
        global::System.String global::RalleRix._CBusinessObjectUtils.MakeCustomPrefix(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.HasCustomPrefix(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CDataObject global::RalleRix._CBusinessObjectUtils.GetSystemDataObject(global::System.String DataObjectKey) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISection global::RalleRix._CBusinessObjectUtils.GetSectionFromDataSource(global::System.String DataSource, ref global::System.String DataObjectId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CBusinessObjectUtils.GetRelationIDFromElement(global::MSXML2.IXMLDOMElement Element, global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsTableWithSafeID(global::System.String SourceTable) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsSectionReadOnly(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsViewSection(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetDataTypeDesc(global::EvmeVio.DataTypeEnum DataType) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetDataTypeSQL(global::EvmeVio.DataTypeEnum DataType) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CBusinessObjectUtils.BuildDataSourceString(global::System.String DataObjectKey, global::System.String Section, global::System.String Member, global::System.String ParentMember, global::System.String Criterias, global::System.Boolean CascadeDelete, global::System.String SecondDisplayMember, global::System.String SecondDisplayMemberSeparator, global::System.String FormID, global::System.String ThirdDisplayMember, global::System.String ThirdDisplayMemberSeparator) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RetrieveDataSourceSetting(global::System.String DataSource, ref global::System.String DataObjectKey, ref global::System.String Section, ref global::System.String Member, ref global::System.String ParentMember, ref global::System.String SecondaryMember, ref global::System.String SecondaryMemberSeparator, ref global::System.Boolean CascadeDelete, ref global::System.String Criterias, ref global::System.String FormID, global::System.Boolean ParseDataSource, ref global::System.String ThirdMember, ref global::System.String ThirdMemberSeparator) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.MergeDataSourceString(global::System.String DataSourcePrimary, global::System.String DataSourceToMerge) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CBusinessObjectUtils.GetDataSourceIDFromText(global::System.String DataSource, global::System.String Text, ref global::System.String DisplayText, global::EvmeVio.ISection ParseSection) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CBusinessObjectUtils.GetDataSourceValue(global::System.String DataSource, global::System.Int32 ID, global::System.String CustomDataSource, ref global::EvmeVio.ISection SourceSection, ref global::System.Boolean IsValid) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetDataSourceValueEx(global::System.String DataSource, global::System.Int32 ID, global::EvmeVio.ISection Section, ref global::VBA.Collection CachedSectionsValues, ref global::VBA.Collection CachedSections) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetExternalIDDisplayValue(global::EvmeVio.IMember Member, global::System.Object ID) { throw new global::System.NotImplementedException(); }
        global::Scripting.Dictionary global::RalleRix._CBusinessObjectUtils.GetExternalMemberDisplayValues(global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISection global::RalleRix._CBusinessObjectUtils.GetCustomSection(global::System.String SQLQuery, ref global::System.Object MemberList) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.CheckMembersExistsInDatabase(ref global::System.Object MemberList, global::System.Boolean ValueIfNothing) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IDataSource global::RalleRix._CBusinessObjectUtils.GetDataSource(global::System.String DataSource, global::EvmeVio.IMember TargetMember, global::System.Boolean UseID, global::System.String Criterias, global::System.Int32 ID, ref global::EvmeVio.ISection DataSourceSection, global::EvmeVio.ISection Section, global::System.Object PreviousCriterias, global::System.Object PreviousParameters, global::System.Object Parameters) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IMember global::RalleRix._CBusinessObjectUtils.GetExternalIDDisplayMember(global::System.String DataSource) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CBusinessObjectUtils.GetDefaultValue(global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISections global::RalleRix._CBusinessObjectUtils.GetSections(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetSectionDescription(global::System.String SectionName, global::System.String ExternalConnectionString) { throw new global::System.NotImplementedException(); }
        global::System.String[] global::RalleRix._CBusinessObjectUtils.GetGlobalEventActionsList() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.ExecuteGlobalEventActions(global::System.String GlobalEvent, global::LormeVio.CParameters Parameters) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CActions global::RalleRix._CBusinessObjectUtils.GetGlobalActionsFromDB(global::SysaFen.CConnection Connection, global::System.String ExtensionModuleID, global::System.Boolean GetAllUnique) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetHeaderCriteria(global::EvmeVio.ISection Header, global::System.String Criteria, global::System.String DefaultOrderBy) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.ShowMemberDescription() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.SetSectionsSecurity(global::System.String DataObjectId, global::EvmeVio.ISections Sections, global::System.Boolean ReadOnly) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.HandleOptimisticUpdateConflicts(global::EvmeVio.CConflicts Conflicts, global::EvmeVio.ISections Sections) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetDataObjectHeaderNameByID(global::System.String DataObjectId, global::RalleRix.CDataObjects DataObjects) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsSearchSupportedDataType(global::EvmeVio.DataTypeEnum Value, global::System.Boolean SupportExternalID) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CBusinessObjectUtils.ReplaceNull(global::System.Object Value, global::EvmeVio.DataTypeEnum DataType) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISection global::RalleRix._CBusinessObjectUtils.GetHeaderSection(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.CopyMembers(global::EvmeVio.IMembers TargetMembers, global::EvmeVio.IMembers SourceMembers, global::System.Boolean ClearSource, global::System.Boolean Clone) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsSubSectionMember(global::System.String MemberName, global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.CanReadDataSourceDisplayField(global::System.String DataSource) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IDataSet global::RalleRix._CBusinessObjectUtils.GetDataSetFromDataSource(global::System.String DataSource, global::System.String Criterias, global::System.Object Parameters, global::System.String CustomSelect, global::System.Boolean OpenDataset, global::EvmeVio.ISection ParseSection) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IDataSet global::RalleRix._CBusinessObjectUtils.GetAutoCompleteDataSet(global::System.String DataSource, global::System.String Criterias, global::System.Object Parameters, ref global::EvmeVio.ISection Section, ref global::System.String CustomSelect, ref global::System.Boolean OpenDataset, global::System.Boolean CastToVarchar, global::EvmeVio.ISection ParseSection) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetMemberSourceFieldSafeCast(global::EvmeVio.IMember Member, global::System.Boolean AppendAlias) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.SplitCriteria(global::System.String Criteria, ref global::System.String WhereClause, ref global::System.String OrderByClause) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RemoveRefreshMembers(global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.ClearDataSet(global::EvmeVio.IDataSet DataSet) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CQueries global::RalleRix._CBusinessObjectUtils.MergeSystemQueries(global::RalleRix.CQueries SystemQueries, global::RalleRix.CQueries UserQueries) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CDataObjects global::RalleRix._CBusinessObjectUtils.MergeSystemDataObjects(global::RalleRix.CDataObjects SystemDataObjects, global::RalleRix.CDataObjects UserDataObjects, global::System.Boolean MergeIndexes) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CDataObject global::RalleRix._CBusinessObjectUtils.MergeSystemDataObject(global::RalleRix.CDataObject SystemDataObject, global::RalleRix.CDataObject UserDataObject, global::System.Boolean MergeIndexes) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CQueries global::RalleRix._CBusinessObjectUtils.GetQueriesFromSystemDBXML(global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CDataObjects global::RalleRix._CBusinessObjectUtils.GetDataObjectsFromSystemDBXML(global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        global::System.Object global::RalleRix._CBusinessObjectUtils.SaveBookmark(global::EvmeVio.IDataSet DataSet) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RestoreBookmark(global::EvmeVio.IDataSet DataSet, global::System.Object Bookmark) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.SaveFilter(global::EvmeVio.IDataSet DataSet, ref global::System.String Filter, ref global::System.Object Bookmark) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RestoreFilter(global::EvmeVio.IDataSet DataSet, global::System.String Filter, global::System.Object Bookmark) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.CompareParameters(global::System.Object Param1, global::System.Object Param2) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.ClearSectionCache(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.ClearMemberVirtualValue(global::EvmeVio.IMember Member, global::System.Boolean RequestVirtualValueOnDemand) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.AppendMemberToCustomSelect(ref global::System.String CustomSelect, global::EvmeVio.IMember Member, global::System.Boolean DirectAppend, global::System.Boolean CastToVarchar) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IMember global::RalleRix._CBusinessObjectUtils.AddVirtualMemberFromMember(global::EvmeVio.IMember Member, global::System.String NewName, global::EvmeVio.ISection TargetSection, global::System.Boolean CopyPermissions) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.MergeCriterias(ref global::System.String Result, ref global::System.Object[] Criterias) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.SectionHasNotesOrAttachments(global::EvmeVio.ISection Section, ref global::System.Boolean HasNotes, ref global::System.Boolean HasAttachments) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.RecordHasAttachments(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.MemberHasAttachments(global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.ISection global::RalleRix._CBusinessObjectUtils.GetSectionByName(global::System.String Name, global::RalleRix.CDataObjects DataObjects) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RaiseApplicationEvent(global::EvmeVio.ApplicationEventsEnum ApplicationEvent, global::RalleRix.CEvents Events, global::LormeVio.CProperties Properties, global::LormeVio.CParameters CustomParameters) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CBusinessObjectUtils.RaiseDataSetEvent(global::EvmeVio.DataSetEvents DataSetEvent, global::RalleRix.CEvents Events, global::LormeVio.CProperties Properties, global::System.Boolean IsNewRecord, global::System.Boolean Final, ref global::System.Boolean Cancel, ref global::EvmeVio.IDataValidationError DataValidationError, ref global::EvmeVio.IMember Member, ref global::System.Boolean CurrentRecordOnly) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CParameters global::RalleRix._CBusinessObjectUtils.GetApplicationEventsCustomParameters(global::System.Int32 EventID) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CParameters global::RalleRix._CBusinessObjectUtils.GetDataSetEventsCustomParameters(global::System.Int32 EventID) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IMember global::RalleRix._CBusinessObjectUtils.GetFirstUniqueField(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsUniqueMember(global::EvmeVio.IMember Member) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CBusinessObjectUtils.IsRecordUsedInRelation(global::System.Int32 RecordId, global::System.String RelationTable, global::System.String RelationFieldName) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IMembers global::RalleRix._CBusinessObjectUtils.GetSectionDescriptionMembers(global::EvmeVio.ISection Section) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CBusinessObjectUtils.GetFieldValueFromDataObjects(global::System.String FieldName, global::System.String ObjectID) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
