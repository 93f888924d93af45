using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using Tordezo.Extensibility.Languages;
using Xunit;

namespace TordezoExtensibilityLanguages.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in with a new database and a working folder naming it, and
    /// starts the framework on the company database, which installs the system language resource
    /// (English, the source of the translations) in a new user resources folder.
    /// </summary>
    public sealed class FrameworkFixture : IDisposable
    {
        readonly Process _server;
        readonly string _dbFile = Path.Combine(Path.GetTempPath(), "Languages-" + Guid.NewGuid().ToString("N") + ".db");
        readonly string _workFolder = Path.Combine(Path.GetTempPath(), "Languages-" + Guid.NewGuid().ToString("N"));
        public readonly string LanguageFolder = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Tordezo"), "Languages");

        public FrameworkFixture()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe");
            _server = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" " + port + " \"" + _dbFile + "\"") { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", port)) { } break; }
                catch (SocketException) { Thread.Sleep(100); }
            }
            Directory.CreateDirectory(_workFolder);
            string config = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Work", "Config.xml"));
            File.WriteAllText(Path.Combine(_workFolder, "Config.xml"), config.Replace("127.0.0.1,14330", "127.0.0.1," + port));
            if (Directory.Exists(LanguageFolder))
                Directory.Delete(LanguageFolder, true);

            var app = Tordezo.Foundation.Instances.Application;
            if (!app.InitFramework() || !app.LoadConfig(_workFolder) || !app.Database.OpenLastDatabase())
                throw new InvalidOperationException("The framework did not start.");
            // A message box is closed at once, as its user would with OK.
            Application.Idle += (s, e) =>
            {
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                    box.Close();
            };
        }

        public void Dispose()
        {
            Tordezo.Foundation.Instances.Application.Database.CloseDatabase();
            _server.Kill();
            _server.WaitForExit();
            File.Delete(_dbFile);
            Directory.Delete(_workFolder, true);
            Directory.Delete(LanguageFolder, true);
        }
    }

    /// <summary>
    /// The company language (DLR) imported from a file, as the host's LanguageHelper does, and a
    /// language add-on installed into the company, deactivated, activated, updated, stored as its
    /// document and uninstalled, as the add-on loader does. Run under xvfb-run.
    /// </summary>
    public class LanguageAddonTests : IClassFixture<FrameworkFixture>
    {
        readonly FrameworkFixture _fixture;

        public LanguageAddonTests(FrameworkFixture fixture)
        {
            _fixture = fixture;
        }

        [Fact]
        public void DlrFileIsImportedIntoTheCompany()
        {
            string file = Path.GetTempFileName();
            File.WriteAllText(file, "<language schemaVersion=\"2\" lcid=\"040C\" guid=\"{DLR}\"><project name=\"Common\" count=\"1\"><entry id=\"2\" rev=\"1\" ver=\"1\">Annuler</entry></project></language>");
            try
            {
                Assert.True(new LanguageHelper().ImportDLR(file));
                var stored = new LanguageResource();
                stored.Language.Deserialize();
                Assert.Equal("{DLR}", stored.Guid);
                Assert.Equal("Annuler", stored.Language.Entries.First(entry => entry.Id == 2).Text);
                Assert.False(new LanguageHelper().ImportDLR(file + ".missing"));
                Assert.True(new DLRDatabaseHelper().TryDLRRemove(stored));
                Assert.False(new DLRDatabaseHelper().TryDLRRemove(stored));
            }
            finally
            {
                File.Delete(file);
            }
        }

        /// <summary>French, a culture of the system that no language file installed yet.</summary>
        [Fact]
        public void LanguageAddonIsInstalledAndUninstalled()
        {
            var french = Tordezo.Foundation.Instances.Application.Languages.Cultures["040C"];
            Addon addon = AddonHelper.CreateAddonFromCulture(french);
            Tordezo.Foundation.Instances.Application.AppObject.Properties.SetProperty("IgnoreBackupOnCommit", true);

            Assert.True(addon.Install());
            string resourceFile = Path.Combine(_fixture.LanguageFolder, "resource", addon.Identification.ID + ".xml");
            Assert.True(File.Exists(resourceFile));
            Assert.Equal(1, Tordezo.Foundation.Instances.Application.AppObject.Database.Connection.ExecuteCount("SELECT COUNT(*) FROM DynaLanguages WHERE GUID = ?", -1, addon.Identification.ID));

            Assert.True(addon.Deactivate(false));
            Assert.False(File.Exists(resourceFile));
            Assert.True(addon.Activate(false));
            Assert.True(File.Exists(resourceFile));
            Assert.True(addon.UpdateDatabase());
            Assert.False(addon.UpdateToCurrentVersion());

            // The add-on's document, as the add-on loader stores it, gives the same add-on back.
            MSXML2.IXMLDOMElement element = Tordezo.Core.Utils.GetInstance().CreateXMLDocument().createElement("Addon");
            element = addon.XMLSerialize(ref element);
            var loaded = new Addon(AddonTypeOfAction.DesignOpenAddon);
            loaded.XMLDeserialize(ref element);
            Assert.Equal(addon.Identification.ID, loaded.Identification.ID);
            Assert.Equal("040C", loaded.Language.Lcid);
            object first = 1;
            Assert.Equal("040C", loaded.Identification.Languages.Item(ref first));
            // As the add-on loader hands it to the ERP, written back with its translations.
            var read = new Addon();
            read.XMLDeserialize(ref element);
            MSXML2.IXMLDOMElement again = Tordezo.Core.Utils.GetInstance().CreateXMLDocument().createElement("Addon");
            Assert.Contains("lcid=\"040C\" projectCount=\"", read.XMLSerialize(ref again).xml);
            Assert.Contains("<project name=\"Common\"", again.xml);

            Assert.True(addon.Uninstall());
            Assert.False(File.Exists(resourceFile));
            Assert.Equal(0, Tordezo.Foundation.Instances.Application.AppObject.Database.Connection.ExecuteCount("SELECT COUNT(*) FROM DynaLanguages WHERE GUID = ?", -1, addon.Identification.ID));
        }

        /// <summary>
        /// Behind the developer licence, as the publish window's page drives the publishing helper:
        /// the developer's module prefix from the portal's development service (none for an empty
        /// code), then the add-on, saved to its file, published to the portal, which keeps the file.
        /// The portal stand-in runs on a free port that the root URL setting names.
        /// </summary>
        [Fact]
        public void AddonIsPublishedToThePortal()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string folder = Path.Combine(Path.GetTempPath(), "Portal-" + Guid.NewGuid().ToString("N"));
            string file = Path.Combine(Path.GetTempPath(), "Portal-" + Guid.NewGuid().ToString("N") + ".sxl");
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AddonPortal.exe");
            Process portal = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" " + port + " \"" + folder + "\"") { UseShellExecute = false });
            Microsoft.VisualBasic.Interaction.SaveSetting("Tordezo", "URLs", "RootDotCOM", "http://127.0.0.1:" + port);
            try
            {
                for (int i = 0; i < 100; i++)
                {
                    try { using (new TcpClient("127.0.0.1", port)) { } break; }
                    catch (SocketException) { Thread.Sleep(100); }
                }
                var helper = new Tordezo.Extensibility.Languages.Publishing.Helper(new WebBrowser());
                string prefix = null;
                Assert.True(helper.RetrieveModuleID("12345", "Languages", ref prefix));
                Assert.Equal("1234501", prefix);
                Assert.False(helper.RetrieveModuleID("", "Languages", ref prefix));

                Addon addon = AddonHelper.CreateAddonFromCulture(Tordezo.Foundation.Instances.Application.Languages.Cultures["0409"]);
                Assert.True(AddonHelper.SaveSXLToFile(addon, ref file));
                helper.RequestFileName += (s, e) => e.Filename = file;
                helper.Navigate(addon);
                Assert.True(helper.PreparePublishingData("<inputs/>"));
                helper.PublishPlugIn("<publish><data><sxm/></data></publish>");
                Assert.Equal(File.ReadAllBytes(file), File.ReadAllBytes(Path.Combine(folder, "1-" + Path.GetFileName(file))));
            }
            finally
            {
                Microsoft.VisualBasic.Interaction.DeleteSetting("Tordezo", "URLs", "RootDotCOM");
                portal.Kill();
                portal.WaitForExit();
                File.Delete(file);
                if (Directory.Exists(folder))
                    Directory.Delete(folder, true);
            }
        }
    }
}
