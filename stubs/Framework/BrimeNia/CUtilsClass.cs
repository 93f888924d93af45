// Framework stand-in: BrimeNia.CUtils, the designer's utilities. ShowDataBinding is the member
// picker: a plain list of the members of the section (and of the detail section, by full name)
// whose data type is one of the supported ones (all when none is named). OK hands back the chosen
// member's name; Cancel leaves the selected member as it was. ShowEventsEditor is the events
// editor: the event's actions in a list, where a script action (GarnoVo.CScript, the action the
// stand-in holds) is added from the script typed in, or the selected action removed, the event's
// custom parameters named as the names the script can read. OK hands the list back as the event's
// actions; Cancel leaves them as they were.
using System.Windows.Forms;

namespace BrimeNia
{
    public class CUtilsClass : _CUtils, CUtils
    {
        public bool ShowDataBinding(EvmeVio.DataTypeEnum SupportedDataTypes, RalleRix.CDataObject DataObject, EvmeVio.ISection Section, EvmeVio.ISection DetailSection, ref string SelectedMember)
        {
            using (var form = new Form { Text = DataObject.Name, StartPosition = FormStartPosition.CenterScreen, Width = 400, Height = 400 })
            {
                var list = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true, MultiSelect = false, HideSelection = false };
                list.Columns.Add("Member", 200);
                list.Columns.Add("Section", 150);
                foreach (EvmeVio.ISection section in new[] { Section, DetailSection })
                {
                    if (section == null) continue;
                    foreach (EvmeVio.IMember member in section.Members)
                    {
                        if (SupportedDataTypes != 0 && (member.DataType & SupportedDataTypes) == 0) continue;
                        string name = section == Section ? member.Name : member.FullName;
                        var item = new ListViewItem(name) { Tag = name };
                        item.SubItems.Add(section.Name);
                        item.Selected = string.Equals(name, SelectedMember, System.StringComparison.OrdinalIgnoreCase);
                        list.Items.Add(item);
                    }
                }
                form.Controls.Add(list);
                form.AcceptButton = Tordezo.Stubs.Framework.Dialogs.AddButtons(form);
                list.DoubleClick += (s, e) => form.DialogResult = DialogResult.OK;

                if (form.ShowDialog() != DialogResult.OK || list.SelectedItems.Count == 0)
                    return false;
                SelectedMember = (string)list.SelectedItems[0].Tag;
                return true;
            }
        }

        public bool ShowEventsEditor(RalleRix.CEvent SolmelioEvent, LormeVio.CParameters EventCustomParameters = null)
        {
            using (var form = new Form { Text = SolmelioEvent.Name, StartPosition = FormStartPosition.CenterScreen, Width = 400, Height = 400 })
            {
                var list = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true, MultiSelect = false, HideSelection = false };
                list.Columns.Add("Action", 350);
                foreach (RalleRix.IAction action in SolmelioEvent.Actions)
                    list.Items.Add(new ListViewItem(action.Name) { Tag = action });
                var names = new System.Collections.Generic.List<string>();
                if (EventCustomParameters != null)
                    foreach (LormeVio.CParameterClass parameter in EventCustomParameters)
                        names.Add(parameter.Name);
                var script = new TextBox { Dock = DockStyle.Bottom, Multiline = true, Height = 80, ScrollBars = ScrollBars.Vertical };
                var parameters = new Label { Dock = DockStyle.Bottom, Height = 20, Text = "Parameters: " + string.Join(", ", names) };
                var remove = new Button { Text = "Remove" };
                var add = new Button { Text = "Add" };
                add.Click += (s, e) =>
                {
                    if (script.Text.Trim().Length == 0) return;
                    var action = new GarnoVo.CScriptClass { Name = "Script " + (list.Items.Count + 1), Script = script.Text };
                    list.Items.Add(new ListViewItem(action.Name) { Tag = action });
                    script.Clear();
                };
                remove.Click += (s, e) =>
                {
                    if (list.SelectedItems.Count == 1) list.Items.Remove(list.SelectedItems[0]);
                };
                form.Controls.Add(list);
                form.Controls.Add(script);
                form.Controls.Add(parameters);
                Tordezo.Stubs.Framework.Dialogs.AddButtons(form, remove, add);

                if (form.ShowDialog() != DialogResult.OK)
                    return false;
                VBA.Collection actions = SolmelioEvent.Actions;
                while (actions.Count() > 0)
                {
                    object first = 1;
                    actions.Remove(ref first);
                }
                foreach (ListViewItem item in list.Items)
                {
                    object action = item.Tag, none = System.Reflection.Missing.Value;
                    actions.Add(ref action, ref none, ref none, ref none);
                }
                return true;
            }
        }

        #region Declared by the interfaces, not called by a tested job: they throw
        bool _CUtils.ExecuteExclusiveTransactional(LormeVio.ISyncAction Action) { throw new System.NotImplementedException(); }
        #endregion
    }
}
