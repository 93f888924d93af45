// The install wizard of packages, opened through WizardHelper as the ERP opens it, on packages
// the test builds with 005 (one file; one template record), on the framework and SQL Server stand-ins.
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;
using Tordezo.Extensibility.Packages;
using Tordezo.Tests;
using Xunit;
using Component = Tordezo.Extensibility.Packages.Component;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tordezo.Accounting.Packages.Wizard.Tests
{
    /// <summary>
    /// Several tests write the same sample.pkg in the fixture's WorkFolder. The assembly-level
    /// CollectionBehavior runs the tests one at a time.
    /// </summary>
    public class WizardHelperTests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public WizardHelperTests(ErpFixture erp) { _erp = erp; }

        /// <summary>
        /// A package of one component, signed as the publishing service signs it: its own hash
        /// data in its Data element.
        /// </summary>
        string BuildPackage(Component component, string currencyAccounts = null)
        {
            // The name is Langs XML. GetPackageName later returns its 0409 text, "Sample package".
            var package = new Package { Name = "<Langs><Lang LCID=\"0409\" Value=\"Sample package\"/></Langs>", Version = "1.0" };
            package.Components.Add(component);
            // Currency accounts are stored as the worldcurrencyaccountsindex attribute, and only
            // when the caller passes them.
            if (currencyAccounts != null)
                package.Attributes["worldcurrencyaccountsindex"] = currencyAccounts;
            // The non-public GetPackageEncryptedHashData is called through reflection. Its result
            // is appended as a Data element to the serialized package, and that XML is
            // deserialized into a fresh Package before saving. The saved file therefore carries
            // the hash data in its document.
            string hashData = (string)typeof(Package).GetMethod("GetPackageEncryptedHashData", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(package, null);
            var document = new XmlDocument();
            document.LoadXml(package.Serialize());
            document.DocumentElement.AppendChild(document.CreateElement("Data")).InnerText = hashData;
            var signed = new Package();
            signed.Deserialize(document.OuterXml);
            string path = Path.Combine(_erp.WorkFolder, "sample.pkg");
            signed.Save(path);
            return path;
        }

        /// <summary>
        /// Invokes the named event handler on the form directly, with the form as sender.
        /// </summary>
        static void Click(Form form, string handler)
        {
            DialogDriver.Call(form, handler, form, EventArgs.Empty);
        }

        /// <summary>Answers No to the backup question and closes the progress once done.</summary>
        static DialogDriver Commit(DialogDriver driver)
        {
            // Adds two handlers to the given driver and returns the chain. On the window whose
            // type is named MessageBoxForm, it clicks the button whose text without "&" is "No".
            // On PackageInstall, it calls OKUIButton_Click.
            return driver
                .On("MessageBoxForm", f =>
                {
                    foreach (Control control in f.Controls)
                        if (control is Button && control.Text.Replace("&", "") == "No")
                            ((Button)control).PerformClick();
                })
                .On<PackageInstall>(f => Click(f, "OKUIButton_Click"));
        }

        [Fact]
        public void PackageIsInstalledAndUninstalled()
        {
            string file = Path.Combine(_erp.WorkFolder, "readme.txt"), folder = Path.Combine(_erp.WorkFolder, "installed");
            File.WriteAllText(file, "Sample");
            var component = new Component();
            Assert.True(component.Load(Component.ComponentType.Binary, file));
            // InstallPath is set after Load, and installing copies readme.txt into that folder.
            component.InstallPath = folder;
            string path = BuildPackage(component);
            var helper = new WizardHelper();

            Assert.Equal("Sample package", helper.GetPackageName(path));
            // A package holding only a binary component reports no records.
            Assert.False(helper.PackageHasRecords(path));
            bool signed = false, chartMatch = false;
            // For this package validation returns false, while the signed flag it fills in comes
            // back true.
            Assert.False(helper.ValidatePackageForInstallation(path, 1, ref signed, ref chartMatch));
            Assert.True(signed);

            bool installed;
            // DisplayInstallWizard is modal. The driver presses Install, answers No to the backup
            // question and closes the progress window, so the call returns.
            using (Commit(new DialogDriver().On<WizardInstall>(f => Click(f, "InstallUIButton_Click"))))
                installed = helper.DisplayInstallWizard(null, path);
            Assert.True(installed);
            Assert.Equal("Sample", File.ReadAllText(Path.Combine(folder, "readme.txt")));

            // Installed, the file is offered with no action: the user picks Uninstall.
            using (Commit(new DialogDriver().On<WizardInstall>(f =>
            {
                // The first row's Tag is a ComponentInfo. Setting its component's Action to
                // UnInstall before pressing Install makes the same button remove the file.
                var item = DialogDriver.Field<ListView>(f, "ComponentsListView").Items[0];
                ((ComponentInfo)item.Tag).Component.Action = Component.ComponentAction.UnInstall;
                Click(f, "InstallUIButton_Click");
            })))
                helper.DisplayInstallWizard(null, path);
            Assert.False(File.Exists(Path.Combine(folder, "readme.txt")));
        }

        /// <summary>
        /// The create and edit window, opened as the helper opens it behind the developer licence.
        /// Edit shows the package's texts, the side buttons their whole texts and Remove its own.
        /// </summary>
        [Fact]
        public void EditWizardShowsThePackageTexts()
        {
            // The package exists only in memory; WizardCreate receives it together with a path.
            var package = new Package { Name = "<Langs><Lang LCID=\"0409\" Value=\"Sample package\"/></Langs>", Version = "1.0" };
            using (var wizard = new WizardCreate(package, Path.Combine(_erp.WorkFolder, "sample.pkg")))
            using (new DialogDriver().On<WizardCreate>(f =>
            {
                Assert.Equal("Sample package", DialogDriver.Field<TextBox>(f, "NameTextBox").Text);
                Assert.Equal("&Remove", DialogDriver.Field<Button>(f, "RemoveButton").Text);
                foreach (string name in new[] { "AddLanguagesButton", "AddAutoTasksButton", "AddDataObjOutlooksButton" })
                {
                    var button = DialogDriver.Field<Button>(f, name);
                    // Each side button's text, measured in its own font, must be narrower than the
                    // button. If not, the failure message is the button text.
                    Assert.True(TextRenderer.MeasureText(button.Text, button.Font).Width < button.Width, button.Text);
                }
                f.Close();
            }))
                wizard.ShowDialog();
        }

        /// <summary>Texts typed in English, then in French chosen in the culture list, are both kept.</summary>
        [Fact]
        public void WizardKeepsTheTextsOfEachCulture()
        {
            // The window's private _package is captured inside the handler and read only after the
            // dialog has closed.
            Package package = null;
            using (var wizard = new WizardCreate())
            using (new DialogDriver().On<WizardCreate>(f =>
            {
                var cultures = DialogDriver.Field<ComboBox>(f, "CultureComboBox");
                var name = DialogDriver.Field<TextBox>(f, "NameTextBox");
                name.Text = "Sample package";
                // The French item is found by the Key "040C" of each item's private _culture
                // field.
                foreach (object culture in cultures.Items)
                    if (DialogDriver.Field<LormeVio.ICulture>(culture, "_culture").Key == "040C")
                        cultures.SelectedItem = culture;
                name.Text = "Paquet exemple";
                cultures.SelectedIndex = 0;
                // Going back to the first culture shows the English text again, so the French text
                // typed in between did not overwrite it.
                Assert.Equal("Sample package", name.Text);
                package = DialogDriver.Field<Package>(f, "_package");
                f.Close();
            }))
                wizard.ShowDialog();
            var languages = Foundation.Instances.Application.Languages;
            // GetLangFromXML picks each culture's own text out of the Langs XML that now forms the
            // package name.
            Assert.Equal("Sample package", languages.GetLangFromXML(package.Name, languages.Cultures["0409"]));
            Assert.Equal("Paquet exemple", languages.GetLangFromXML(package.Name, languages.Cultures["040C"]));
        }

        /// <summary>Files added "From a file..." go to the folder chosen under the company data folder.</summary>
        [Fact]
        public void FilesAreAddedIntoTheChosenFolder()
        {
            string file = Path.Combine(_erp.WorkFolder, "notes.txt");
            File.WriteAllText(file, "Notes");
            // WizardCreate is handled twice. The first time, it presses Add File. The second time,
            // after the file dialog and the folder selector have been answered, it checks the list
            // and closes.
            using (var wizard = new WizardCreate())
            using (new DialogDriver()
                .On<WizardCreate>(f => Click(f, "AddFileButton_Click"))
                .On("DialogForm", f =>
                {
                    // The file dialog's window is matched by the type name DialogForm. Its
                    // FileDialog is reached through the owner field, and the name box and open
                    // button through their private fields.
                    var dialog = DialogDriver.Field<FileDialog>(f, "owner");
                    DialogDriver.Field<ComboBox>(dialog, "fileNameComboBox").Text = file;
                    DialogDriver.Field<Button>(dialog, "openSaveButton").PerformClick();
                })
                .On<InstallPathSelector>(f =>
                {
                    // The relative folder "Addons" comes back as "$data_path\Addons" on the
                    // component.
                    DialogDriver.Field<TextBox>(f, "FolderTextBox").Text = "Addons";
                    Click(f, "OKUIButton_Click");
                })
                .On<WizardCreate>(f =>
                {
                    var item = DialogDriver.Field<ListView>(f, "ComponentsListView").Items[0];
                    Assert.Equal("$data_path\\Addons", ((Component)item.Tag).InstallPath);
                    f.Close();
                }))
                wizard.ShowDialog();
        }

        [Fact]
        public void TemplateRecordsAreInstalledWithNoWayToCancel()
        {
            string file = Path.Combine(_erp.WorkFolder, "term.xml");
            // This is a template record for the Term data object, N45 with Due 45, and it is
            // looked up in the Term table at the end.
            File.WriteAllText(file, "<Record ExportFileFormatVersion=\"1.001\" DataObjectID=\"Term\"><TermId>N45</TermId><Due>45</Due></Record>");
            var record = new Component();
            Assert.True(record.Load(Component.ComponentType.TemplateRecord, file));
            string path = BuildPackage(record);
            var helper = new WizardHelper();
            // Unlike the binary package, a template record makes PackageHasRecords true.
            Assert.True(helper.PackageHasRecords(path));

            bool installed;
            // With no way to cancel, no backup is offered either.
            using (new DialogDriver().On<WizardInstall>(f =>
            {
                // Commit is not used here: the window has no control box and a hidden Cancel, and
                // only Install and the progress OK are pressed.
                Assert.False(f.ControlBox);
                Assert.False(DialogDriver.Field<Control>(f, "CancelUIButton").Visible);
                Click(f, "InstallUIButton_Click");
            }).On<PackageInstall>(f => Click(f, "OKUIButton_Click")))
                installed = helper.DisplayInstallWizard(null, path);
            Assert.True(installed);
            var command = Foundation.Instances.Application.Database.Connection.CreateCommand();
            command.CommandText = "SELECT COUNT(*) FROM Term WHERE TermId = 'N45' AND Due = 45";
            Assert.Equal(1, Convert.ToInt32(command.ExecuteScalar()));
        }

        /// <summary>
        /// A package's currency accounts travel by account number, each currency with only the
        /// accounts its company had; installing its records sets them on the company's currencies.
        /// </summary>
        [Fact]
        public void CurrencyAccountsAreSetFromTheirNumbers()
        {
            // This adds accounts 1100 and 2100 and currencies USD and CAD, each currency with no
            // account set.
            var command = Foundation.Instances.Application.Database.Connection.CreateCommand();
            command.CommandText = "INSERT INTO GLAcct (GLAcctId, Descr) VALUES ('1100', 'Receivables'); INSERT INTO GLAcct (GLAcctId, Descr) VALUES ('2100', 'Payables');" +
                " INSERT INTO WorldCurrency (CurrencyCode) VALUES ('USD'); INSERT INTO WorldCurrency (CurrencyCode) VALUES ('CAD')";
            command.ExecuteNonQuery();
            string file = Path.Combine(_erp.WorkFolder, "term60.xml");
            File.WriteAllText(file, "<Record ExportFileFormatVersion=\"1.001\" DataObjectID=\"Term\"><TermId>N60</TermId><Due>60</Due></Record>");
            var record = new Component();
            Assert.True(record.Load(Component.ComponentType.TemplateRecord, file));
            // The entries come in threes: currency, column, account number. This one sets USD's
            // ExCustAcctId to account 1100 and CAD's ExSuppAcctId to 2100.
            string path = BuildPackage(record, "USD;ExCustAcctId;1100;CAD;ExSuppAcctId;2100");

            using (new DialogDriver().On<WizardInstall>(f => Click(f, "InstallUIButton_Click")).On<PackageInstall>(f => Click(f, "OKUIButton_Click")))
                Assert.True(new WizardHelper().DisplayInstallWizard(null, path));
            // Each currency is joined to the account whose InGLAcctId is in either of its two
            // columns, ordered by code. That gives "CAD 2100" first and then "USD 1100".
            command.CommandText = "SELECT c.CurrencyCode + ' ' + a.GLAcctId FROM WorldCurrency c JOIN GLAcct a ON a.InGLAcctId IN (c.ExCustAcctId, c.ExSuppAcctId) ORDER BY c.CurrencyCode";
            using (var reader = command.ExecuteReader())
            {
                Assert.True(reader.Read());
                Assert.Equal("CAD 2100", reader.GetString(0));
                Assert.True(reader.Read());
                Assert.Equal("USD 1100", reader.GetString(0));
            }
        }
    }
}
