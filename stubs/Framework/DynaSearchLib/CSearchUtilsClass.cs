// Framework stand-in: DynaSearchLib.CSearchUtils, the suite's record search. ShowQuickList is the
// record picker: a plain list of the section's rows (those the criteria select), one column per
// member. OK leaves the section's data set on the chosen row, or, with check boxes, hands back
// the positions of the checked rows. ShowQueryBuilder is the criteria query builder.
using System.Runtime.InteropServices;
using System.Windows.Forms;
using VBA;

namespace DynaSearchLib
{
    public class CSearchUtilsClass : _CSearchUtils, CSearchUtils
    {
        public bool ShowQuickList(string DataObjectKey, EvmeVio.ISection Section, [Optional, DefaultParameterValue(true)] bool Bookmark, [Optional, DefaultParameterValue(true)] bool ScreenLoaded, [DefaultParameterValue(""), Optional] string DefaultScreen, [Optional] IDrillDown DrillDownObject, [Optional, DefaultParameterValue(MultiSelectMode.msmNone)] MultiSelectMode MultiSelect, [Optional] ref Collection SelectedBookmarks, [Optional] string Criterias, [Optional] object Parameters, [Optional] string CreatorFormID, [Optional, DefaultParameterValue(false)] bool FillFilterBookmarks, [Optional] ref Collection FilterBookmarks, [Optional] int SelectedID, string LayoutName = "", string DynamicFilter = "")
        {
            EvmeVio.IDataSet dataSet = Section.DataSet;
            dataSet.OpenObject(EvmeVio.OpenModeEnum.omReadOnly, Criterias ?? "", 0, "", EvmeVio.OpenOptionsEnum.ooDefault, Parameters);
            bool check = MultiSelect != MultiSelectMode.msmNone;

            using (var form = new Form { Text = Section.Name, StartPosition = FormStartPosition.CenterScreen, Width = 600, Height = 400 })
            {
                var list = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true, MultiSelect = false, CheckBoxes = check };
                foreach (EvmeVio.IMember member in Section.Members)
                    list.Columns.Add(member.Name);
                for (bool more = dataSet.MoveFirst(); more; more = dataSet.MoveNext())
                {
                    var item = new ListViewItem();
                    item.SubItems.Clear();
                    bool first = true;
                    foreach (EvmeVio.IMember member in Section.Members)
                    {
                        string text = System.Convert.ToString(member.Value.CurrentValue);
                        if (first) item.Text = text; else item.SubItems.Add(text);
                        first = false;
                    }
                    list.Items.Add(item);
                }
                form.Controls.Add(list);
                form.AcceptButton = Tordezo.Stubs.Framework.Dialogs.AddButtons(form);

                if (form.ShowDialog() != DialogResult.OK)
                    return false;
                if (check)
                {
                    var positions = new Tordezo.Stubs.Framework.CollectionClass();
                    foreach (ListViewItem item in list.CheckedItems)
                        positions.Add(item.Index + 1);
                    SelectedBookmarks = positions;
                    return positions.Count() > 0;
                }
                if (list.SelectedIndices.Count == 0)
                    return false;
                dataSet.Position = list.SelectedIndices[0] + 1;
                return true;
            }
        }

        const EvmeVio.DataTypeEnum Numbers = EvmeVio.DataTypeEnum.dtBoolean | EvmeVio.DataTypeEnum.dtTinyInt | EvmeVio.DataTypeEnum.dtSmallInt | EvmeVio.DataTypeEnum.dtInteger | EvmeVio.DataTypeEnum.dtBigInt
            | EvmeVio.DataTypeEnum.dtIdentity | EvmeVio.DataTypeEnum.dtNumeric | EvmeVio.DataTypeEnum.dtMoney | EvmeVio.DataTypeEnum.dtFloat | EvmeVio.DataTypeEnum.dtReal;

        /// <summary>
        /// The criteria query builder: the query's criteria text, which the user edits or adds
        /// conditions to ("member operator value" on the section's members, joined by AND; text
        /// values quoted). OK hands the text back in the query; Cancel leaves the query as it was.
        /// </summary>
        public bool ShowQueryBuilder(EvmeVio.ISection Section, ref RalleRix.CQuery Query, bool UseSimpleQueryEditor, bool AllowRun, ref bool Run, ref bool Save, RalleRix.CDataObjects DataObjects, bool ShowDetailSections, bool ForceValidateSyntax, bool ShowPromptFunctions, bool ShowOrderByKeywords)
        {
            using (var form = new Form { Text = Section.Name, StartPosition = FormStartPosition.CenterScreen, Width = 600, Height = 400 })
            {
                var members = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 200 };
                foreach (EvmeVio.IMember member in Section.Members)
                    members.Items.Add(new MemberItem(member));
                var operators = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 70 };
                operators.Items.AddRange(new object[] { "=", "<>", "<", ">", "<=", ">=", "LIKE" });
                operators.SelectedIndex = 0;
                var value = new TextBox { Width = 150 };
                var add = new Button { Text = "Add" };
                var criteria = new TextBox { Dock = DockStyle.Fill, Multiline = true, ScrollBars = ScrollBars.Vertical, Text = Query.Query };
                add.Click += (s, e) =>
                {
                    var item = members.SelectedItem as MemberItem;
                    if (item == null) return;
                    string text = (item.Member.DataType & Numbers) != 0 ? value.Text : "'" + value.Text.Replace("'", "''") + "'";
                    string condition = item.Member.SourceField + " " + operators.Text + " " + text;
                    criteria.Text = criteria.Text.Trim() == "" ? condition : criteria.Text.Trim() + " AND " + condition;
                };
                var condition = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 32 };
                condition.Controls.AddRange(new Control[] { members, operators, value, add });
                form.Controls.Add(criteria);
                form.Controls.Add(condition);
                Tordezo.Stubs.Framework.Dialogs.AddButtons(form);

                if (form.ShowDialog() != DialogResult.OK)
                    return false;
                Query.Query = criteria.Text.Trim();
                return true;
            }
        }

        class MemberItem
        {
            public readonly EvmeVio.IMember Member;
            public MemberItem(EvmeVio.IMember member) { Member = member; }
            public override string ToString() { return Member.Name; }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::DynaSearchLib._CSearchUtils.ShowSimpleQuickList(global::System.String DataObjectKey, global::EvmeVio.ISection Section, global::System.String Title) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::DynaSearchLib._CSearchUtils.ShowSearch(global::System.String ObjectID, global::System.String DataObjectID, global::EvmeVio.ISection Section, ref global::System.String Query, ref global::System.String QueryName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::DynaSearchLib._CSearchUtils.HasDefaultQuery(global::System.String ObjectID) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::DynaSearchLib._CSearchUtils.ClearDefaultQuery(global::System.String ObjectID) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::DynaSearchLib._CSearchUtils.GetDefaultCriterias(global::System.String ObjectID, global::EvmeVio.ISection Section, ref global::System.String Criterias, ref global::System.String QueryName) { throw new global::System.NotImplementedException(); }
        global::RalleRix.CQueries global::DynaSearchLib._CSearchUtils.LoadUserQueries(global::System.Boolean AlertMode) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
