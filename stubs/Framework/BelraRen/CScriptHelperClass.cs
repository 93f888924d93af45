// Framework stand-in: BelraRen.CScriptHelper, the helpers the core hands scripts: here a new
// Visual Basic collection.
namespace BelraRen
{
    public class CScriptHelperClass : _CScriptHelper, CScriptHelper, EvmeVio._IContext
    {
        public VBA.Collection CreateCollection()
        {
            return new Tordezo.Stubs.Framework.CollectionClass();
        }

        #region Declared by the interfaces, not called: they throw
        global::EvmeVio.ISection global::BelraRen._CScriptHelper.GetSection(global::System.String SectionName) { throw new global::System.NotImplementedException(); }
        global::BelraRen.CDataSetWrapper global::BelraRen._CScriptHelper.GetSectionDataSet(global::System.String SectionName) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetValue(global::System.String Field) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.DoAction(ref global::RalleRix.IAction Action) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ShowActionEditor(global::RalleRix.IAction Action, global::LormeVio.CProperties Properties) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.ConvertRTF2Text(global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetQueryValue(global::System.String Query) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.Custom(global::System.String ProgID, global::System.String Method, ref global::System.Object[] Params) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.CustomGet(global::System.String ProgID, global::System.String Method, ref global::System.Object[] Params) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.CustomLet(global::System.String ProgID, global::System.String Method, ref global::System.Object[] Params) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.PromptText(global::System.String Title, global::System.Boolean InQuote) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.PromptNumber(global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.PromptDate(global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::BelraRen._CScriptHelper.PromptExternalID(global::System.String MemberName, global::System.String Title, global::System.String Criterias) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.PromptForMemberValueCustom(global::System.String DataObjectKey, global::System.String SectionName, global::System.String MemberName, global::System.String Title, global::System.String Criterias) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ExecuteFormAction(global::System.String ActionName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ExecuteGlobalAction(global::System.String ID) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.AutoPromptText(global::System.String Title, global::System.Boolean InQuote) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.AutoPromptDate(global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.AutoPromptNumber(global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.AutoPromptExternalID(global::System.String MemberName, global::System.String Title, global::System.String Criterias) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.SetScreenMousePointer(global::System.Int32 Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.GetProperty(global::System.String PropertyName, global::System.String DefaultValue) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.GetParam(global::System.String ParamName, global::System.String DefaultValue) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.SetParam(global::System.String ParamName, global::System.String Value) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.GetDate(global::System.Int32 DayAdd, global::System.Boolean UseTime, global::System.Boolean InQuote) { throw new global::System.NotImplementedException(); }
        global::VBA.VbMsgBoxResult global::BelraRen._CScriptHelper.ShowMessage(global::System.String Message, global::VBA.VbMsgBoxStyle Buttons, global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.Eval(global::System.String Expression) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetApplicationProperty(global::System.String Name) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetDataSetProperty(global::System.String Name) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.LoadImage(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Double global::BelraRen._CScriptHelper.Sum(global::System.String MemberName) { throw new global::System.NotImplementedException(); }
        global::System.Double global::BelraRen._CScriptHelper.Average(global::System.String MemberName) { throw new global::System.NotImplementedException(); }
        global::System.Double global::BelraRen._CScriptHelper.Min(global::System.String MemberName) { throw new global::System.NotImplementedException(); }
        global::System.Double global::BelraRen._CScriptHelper.Max(global::System.String MemberName) { throw new global::System.NotImplementedException(); }
        global::System.Double global::BelraRen._CScriptHelper.Aggregate(global::System.String MemberName, global::BelraRen.AggregateFunctionEnum AggregateFunction) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.FormatValue(global::System.Object Expression, global::System.Object Format, global::VBA.VbDayOfWeek FirstDayOfWeek, global::VBA.VbFirstWeekOfYear FirstWeekOfYear) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.FormatSQLDate(global::System.DateTime DateValue) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.ProcessEvents() { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::BelraRen._CScriptHelper.RoundCurrency(global::System.Decimal Number, global::System.Int16 Decimals) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.CreateObject(global::System.String Class, global::System.String ServerName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.GetDirtyState() { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetTextByDBMS(global::System.String ParamSQLServer, global::System.String ParamAccess) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetTextByLang(global::System.String ParamEnglish, global::System.String ParamFrench) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.GetLangFromXML(global::System.String Value, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.SetDirtyState(global::System.Boolean Value) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::BelraRen._CScriptHelper.ShowQuickListMultiSelect(global::System.String DataObjectKey, global::EvmeVio.IDataSet DataSet) { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IDataSet global::BelraRen._CScriptHelper.OpenDataSet(global::System.String DataObjectKey, global::System.String SectionName, global::EvmeVio.OpenModeEnum OpenMode, global::System.String Criterias, global::System.Object Parameters) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::BelraRen._CScriptHelper.ShowOpen(global::System.Int32 OwnerHwnd, ref global::System.String FileName, global::System.String InitDir, global::System.String DefaultExt, global::System.String Filter, global::System.String Title, global::System.Boolean SaveDialog, global::System.Boolean AllowMultiSelect, global::System.Boolean CreateFolder, ref global::System.Boolean Canceled) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::BelraRen._CScriptHelper.ShowOpenEx(global::System.Int32 OwnerHwnd, ref global::System.Object FileName, global::System.String InitDir, global::System.String DefaultExt, global::System.String Filter, global::System.String Title, global::System.Boolean SaveDialog, global::System.Boolean AllowMultiSelect, global::System.Boolean CreateFolder, ref global::System.Object Canceled) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::BelraRen._CScriptHelper.DateAdd(global::System.String Interval, global::System.Double Number, global::System.DateTime DateValue) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.DatePart(global::System.String Interval, global::System.DateTime DateValue, global::VBA.VbDayOfWeek FirstDayOfWeek, global::VBA.VbFirstWeekOfYear FirstWeekOfYear) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.CompareSQLDate(global::System.String FieldName, global::System.String DateExpression, global::System.String Interval) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.GetControlValue(global::System.String ControlName) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.GetDatabaseBackupFileName() { throw new global::System.NotImplementedException(); }
        global::EvmeVio.IDataValidationError global::BelraRen._CScriptHelper.CreateDataValidationError(global::System.String Member, global::System.String Message) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.SaveDataSet(global::EvmeVio.IDataSet DataSet, global::System.Int32 ID, ref global::System.Object DataValidationError) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.DataSetDelete(global::EvmeVio.IDataSet DataSet, ref global::System.Object DataValidationError) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CDataObject global::BelraRen._CScriptHelper.GetDataObject(global::System.String DataObjectKey) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.BuildReplaceNullClause(global::System.String FieldName, global::System.Object ReturnValue) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.BuildReplaceValueClause(global::System.String FieldName, global::System.Object Value, global::System.Object ReturnValue) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.BuildSQLYearMonthPart(global::System.String Field) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.BuildSQLMonthPart(global::System.String Field) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.BuildSQLDateConvert(global::System.String Expression) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ValidateValue(global::EvmeVio.IMember Member, global::System.Object Value, global::System.Boolean RoundValueAsNeeded) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ExportCurrentRecord(global::System.String FileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.BatchImport(global::System.String FolderName) { throw new global::System.NotImplementedException(); }
        global::System.String global::BelraRen._CScriptHelper.CreateGUID() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.ShowSearch(global::System.String ObjectID, global::System.String DataObjectID, global::EvmeVio.ISection Section, ref global::System.Object Query, ref global::System.Object QueryName) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CRecordset global::BelraRen._CScriptHelper.Recordset() { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.AddInformationLog(global::System.String Description, global::System.Int32 LinkID, global::System.String LinkTarget, global::System.Int32 ResultCode, global::System.String Result) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.AddErrorLog(global::System.String Description, global::System.Int32 LinkID, global::System.String LinkTarget, global::System.Int32 ResultCode, global::System.String Result) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.AddWarningLog(global::System.String Description, global::System.Int32 LinkID, global::System.String LinkTarget, global::System.Int32 ResultCode, global::System.String Result) { throw new global::System.NotImplementedException(); }
        void global::BelraRen._CScriptHelper.AddDebugLog(global::System.String Description, global::System.Int32 LinkID, global::System.String LinkTarget, global::System.Int32 ResultCode, global::System.String Result) { throw new global::System.NotImplementedException(); }
        global::System.Object global::BelraRen._CScriptHelper.ConvertToDecimal(global::System.Object Expression) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::BelraRen._CScriptHelper.CloneSection(global::EvmeVio.ISection SourceSection, global::EvmeVio.ISection TargetSection, global::System.Boolean CopyMode) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
