// The create window's "From the installed …" selectors, as a developer uses them on a company that
// has a language add-on installed through 001, an automated task and an Outlook action set.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Tordezo.Accounting.Packages.Wizard;
using Tordezo.Extensibility.Languages;
using Tordezo.Tests;
using Xunit;
using Component = Tordezo.Extensibility.Packages.Component;

namespace Tordezo.Accounting.Packages.Wizard.Tests
{
    public class InstalledSelectorsTests : IClassFixture<ErpFixture>
    {
        public InstalledSelectorsTests(ErpFixture erp) { }

        static void Execute(string sql, string value)
        {
            var command = Foundation.Instances.Application.Database.Connection.CreateCommand();
            command.CommandText = sql;
            var parameter = command.CreateParameter();
            parameter.ParameterName = "@p1";
            parameter.Value = value;
            command.Parameters.Add(parameter);
            command.ExecuteNonQuery();
        }

        /// <summary>Ticks the selector's row of the expected item (a language by its add-on ID) and presses OK.</summary>
        static void Tick(Form selector, string listName, string expected)
        {
            Control list = DialogDriver.Field<Control>(selector, listName);
            // A selector's list is either a ListView, where the expected item must be the first
            // row and is matched by its Text, or a CheckedListBox. In a CheckedListBox the item is
            // found by reading its public ID field through reflection. If no ID matches, FindIndex
            // gives -1 and SetItemChecked throws, which fails the test.
            if (list is ListView)
            {
                Assert.Equal(expected, ((ListView)list).Items[0].Text);
                ((ListView)list).Items[0].Checked = true;
            }
            else
            {
                var items = ((CheckedListBox)list).Items.Cast<object>().ToList();
                ((CheckedListBox)list).SetItemChecked(items.FindIndex(i => (string)i.GetType().GetField("ID").GetValue(i) == expected), true);
            }
            // The OK button is the first Button whose DialogResult is OK.
            Button ok = selector.Controls.OfType<Button>().First(b => b.DialogResult == DialogResult.OK);
            ok.PerformClick();
        }

        [Fact]
        public void EachSelectorListsWhatTheCompanyHasAndATickedItemBecomesAComponent()
        {
            var french = Foundation.Instances.Application.Languages.Cultures["040C"];
            // The add-on is built from the French culture "040C". Its Identification.ID is what
            // Tick later expects in the languages list.
            Addon addon = AddonHelper.CreateAddonFromCulture(french);
            Foundation.Instances.Application.AppObject.Properties.SetProperty("IgnoreBackupOnCommit", true);
            Assert.True(addon.Install());
            // The task is inserted with a new braced GUID and the name "Nightly invoices", which
            // must then appear in the first row of AutoTasksListView.
            Execute("INSERT INTO EltaTixs (GUID, Name, Interval) VALUES (@p1, 'Nightly invoices', 60)", Guid.NewGuid().ToString("B"));
            // The section name "Cust" is what the Outlook selector must show first.
            Execute("INSERT INTO DynaOutlookActions (SectionName) VALUES (@p1)", "Cust");

            var components = new List<Component>();
            // Inside WizardCreate the three add handlers are called directly. Each one opens its
            // selector, and the matching On handler ticks the row and presses OK. Only after that
            // is the components list read and the window closed.
            using (new DialogDriver()
                .On<WizardCreate>(f =>
                {
                    DialogDriver.Call(f, "AddLanguagesButton_Click", f, EventArgs.Empty);
                    DialogDriver.Call(f, "AddAutoTasksButton_Click", f, EventArgs.Empty);
                    DialogDriver.Call(f, "AddDataObjOutlooksButton_Click", f, EventArgs.Empty);
                    foreach (ListViewItem item in DialogDriver.Field<ListView>(f, "ComponentsListView").Items)
                        components.Add((Component)item.Tag);
                    f.Close();
                })
                .On<InstalledLanguagesSelector>(s => Tick(s, "LanguagesCheckedListBox", addon.Identification.ID))
                .On<InstalledAutoTasksSelector>(s => Tick(s, "AutoTasksListView", "Nightly invoices"))
                .On<DataObjOutlookSelector>(s => Tick(s, "lvwDataObjOutlooks", "Cust")))
            using (var create = new WizardCreate())
                create.ShowDialog();

            // The component types come out in the order of the three add calls: language add-on,
            // automated task, then Outlook action set.
            Assert.Equal(new[] { Component.ComponentType.Addon, Component.ComponentType.AutoTask, Component.ComponentType.DataObjOutlook },
                components.Select(c => c.Type).ToArray());
            // The language add-on installed above is uninstalled, and that uninstall must also
            // succeed.
            Assert.True(addon.Uninstall());
        }
    }
}
