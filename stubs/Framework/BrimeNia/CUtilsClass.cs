// Framework stand-in: BrimeNia.CUtils, the designer's utilities. ShowDataBinding is the member
// picker: a plain list of the members of the section (and of the detail section, by full name)
// whose data type is one of the supported ones (all when none is named). OK hands back the chosen
// member's name; Cancel leaves the selected member as it was.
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
                var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
                buttons.Controls.Add(cancel);
                buttons.Controls.Add(ok);
                form.Controls.Add(list);
                form.Controls.Add(buttons);
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                list.DoubleClick += (s, e) => form.DialogResult = DialogResult.OK;

                if (form.ShowDialog() != DialogResult.OK || list.SelectedItems.Count == 0)
                    return false;
                SelectedMember = (string)list.SelectedItems[0].Tag;
                return true;
            }
        }

        #region Declared by the interfaces, not called by a tested job: they throw
        // The events editor edits an event's actions (RalleRix.CEvent, CActions), which the stand-in does not hold.
        bool _CUtils.ShowEventsEditor(RalleRix.CEvent SolmelioEvent, LormeVio.CParameters EventCustomParameters) { throw new System.NotImplementedException(); }
        bool _CUtils.ExecuteExclusiveTransactional(LormeVio.ISyncAction Action) { throw new System.NotImplementedException(); }
        #endregion
    }
}
