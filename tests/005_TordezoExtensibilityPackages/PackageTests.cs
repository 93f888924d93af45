// Packages (005) built by the test: saved and read back, their signature, and the install of
// their file, record, auto task, Outlook action and add-on components, on the framework and SQL
// Server stand-ins.
using System;
using System.IO;
using System.Reflection;
using System.Xml;
using Tordezo.Tests;
using Xunit;

namespace Tordezo.Extensibility.Packages.Tests
{
    /// <summary>
    /// Every test writes into the fixture's WorkFolder and uses its company database, both shared
    /// by the whole class, so readme.txt is rewritten by each test that builds a file component.
    /// </summary>
    public class PackageTests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public PackageTests(ErpFixture erp) { _erp = erp; }

        /// <summary>
        /// Always loads the same readme.txt holding "Sample" as a binary component. The name
        /// argument only sets the FileName it installs under, so FileComponent("../escaped.txt",
        /// folder) carries that same content under a name that climbs out of folder.
        /// </summary>
        Component FileComponent(string name, string folder)
        {
            string file = Path.Combine(_erp.WorkFolder, "readme.txt");
            File.WriteAllText(file, "Sample");
            var component = new Component();
            component.Load(Component.ComponentType.Binary, file);
            component.FileName = name;
            component.InstallPath = folder;
            component.Action = Component.ComponentAction.Install;
            return component;
        }

        [Fact]
        public void ASavedPackageReadsBackSignedUntilChanged()
        {
            var package = new Package { Name = "Sample", Version = "1.0" };
            package.Components.Add(FileComponent("readme.txt", "$app_path"));
            // The package's own non-public hash routine is invoked by reflection. Its text, placed
            // in a Data element under the serialized root, gives a document that Deserialize reads
            // as signed.
            string hashData = (string)typeof(Package).GetMethod("GetPackageEncryptedHashData", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(package, null);
            var document = new XmlDocument();
            document.LoadXml(package.Serialize());
            document.DocumentElement.AppendChild(document.CreateElement("Data")).InnerText = hashData;
            var signed = new Package();
            signed.Deserialize(document.OuterXml);
            string path = Path.Combine(_erp.WorkFolder, "sample.pkg");
            signed.Save(path);

            var read = new Package(path);
            Assert.True(read.Signed);
            Assert.Equal("readme.txt", Assert.Single(read.Components).FileName);
            // Changing the version after the read clears Signed, so the signature covers at least
            // the version.
            read.Version = "1.1";
            Assert.False(read.Signed);
        }

        [Fact]
        public void AFileIsInstalledInItsFolderOnly()
        {
            string folder = Path.Combine(_erp.WorkFolder, "files");
            var package = new Package();
            Component inside = FileComponent("readme.txt", folder), outside = FileComponent("../escaped.txt", folder);
            package.Components.Add(inside);
            package.Components.Add(outside);
            // ProcessComponents still returns true although the escaping component fails, because
            // each component's ProcessResult holds its own outcome.
            Assert.True(package.ProcessComponents());

            Assert.True(inside.ProcessResult);
            Assert.True(File.Exists(Path.Combine(folder, "readme.txt")));
            Assert.False(outside.ProcessResult);
            // ../escaped.txt taken from files would resolve into WorkFolder itself, so this checks
            // that nothing was written there.
            Assert.False(File.Exists(Path.Combine(_erp.WorkFolder, "escaped.txt")));
        }

        /// <summary>
        /// Runs sql on the application's open connection and returns the first column of the first
        /// row as text, so counts compare as "1". With no row, ExecuteScalar gives null, which
        /// Convert.ToString turns into an empty string.
        /// </summary>
        static string Scalar(string sql)
        {
            var command = Foundation.Instances.Application.Database.Connection.CreateCommand();
            command.CommandText = sql;
            return Convert.ToString(command.ExecuteScalar());
        }

        Component XmlComponent(Component.ComponentType type, string xml)
        {
            // The file is named after the type, for example TemplateRecord.xml, so each kind of
            // component gets its own file. Load must succeed or the test stops here.
            string file = Path.Combine(_erp.WorkFolder, type + ".xml");
            File.WriteAllText(file, xml);
            var component = new Component();
            Assert.True(component.Load(type, file));
            return component;
        }

        [Fact]
        public void EveryKindOfComponentIsInstalledInTheCompany()
        {
            var application = Foundation.Instances.Application;
            application.Database.SetParam("CurrentFeatureEdition", "1", "DynaPhoenixParams");
            var package = new Package();
            // A template record names its data object; its ID is the company's to give. The
            // built-in Administrator installs the auto task with no permission of its own.
            Component record = XmlComponent(Component.ComponentType.TemplateRecord, "<Record ExportFileFormatVersion=\"1.001\" DataObjectID=\"Term\"><InTermId>99</InTermId><TermId>N30</TermId><Due>30</Due></Record>");
            // Attribute names are read in lower case: DataObjectID in the XML is found under
            // "dataobjectid".
            Assert.Equal("Term", record.Attributes["dataobjectid"]);
            package.Components.Add(record);
            package.Components.Add(XmlComponent(Component.ComponentType.AutoTask, "<AutoTask GUID=\"{B0000000-0000-4000-8000-000000000001}\" Name=\"Reminders\" Interval=\"60\"/>"));
            package.Components.Add(XmlComponent(Component.ComponentType.DataObjOutlook, "<DataObjOutlook SectionName=\"Cust\"/>"));
            // An add-on travels deflated; its class is found by its ProgId in the ERP's folder.
            var deflated = new MemoryStream();
            // The document is UTF-16 bytes deflated into memory. The using block must end before
            // deflated.ToArray(), since disposing the DeflateStream writes its last block; reading
            // earlier would give truncated data.
            using (var deflate = new System.IO.Compression.DeflateStream(deflated, System.IO.Compression.CompressionMode.Compress))
            {
                byte[] document = System.Text.Encoding.Unicode.GetBytes("<Addon Kind=\"3\" ProgId=\"Tordezo.Extensibility.Features.Addon.11\"><Details>" +
                    "<Identification ID=\"{A0000000-0000-4000-8000-000000000001}\" Name=\"Shipping\" Version=\"1.0\"/><Developer/><Licensing/>" +
                    "<Features><Feature id=\"{A0000000-0000-4000-8000-000000000001}\" name=\"Shipping\" editions=\"0\" version=\"1.0\"/></Features></Details><Signature Value=\"\"/></Addon>");
                deflate.Write(document, 0, document.Length);
            }
            var addon = new Component();
            Assert.True(addon.Load(Component.ComponentType.Addon, deflated.ToArray()));
            addon.Attributes["addonkind"] = "1";
            package.Components.Add(addon);
            // XmlComponent sets no action, so every component is marked for install here.
            foreach (Component component in package.Components)
                component.Action = Component.ComponentAction.Install;

            Assert.True(package.ProcessComponents());
            // The message names the component's type and error, so a failure says which kind did
            // not install.
            Assert.All(package.Components, c => Assert.True(c.ProcessResult, c.Type + ": " + c.ErrorMessage));
            // The template's InTermId 99 is not kept: the row is looked up under any other ID, and
            // its TermId and Due read "N30 30".
            Assert.Equal("N30 30", Scalar("SELECT TermId + ' ' + CAST(Due AS NVARCHAR(10)) FROM Term WHERE InTermId <> 99"));
            Assert.Equal("Reminders", Scalar("SELECT Name FROM EltaTixs WHERE GUID = '{B0000000-0000-4000-8000-000000000001}'"));
            Assert.Equal("1", Scalar("SELECT COUNT(*) FROM DynaOutlookActions WHERE SectionName = 'Cust'"));
            // The add-on is listed in DynaExtensionModules under its Identification ID and marked
            // active.
            Assert.Equal("1", Scalar("SELECT COUNT(*) FROM DynaExtensionModules WHERE ID = '{A0000000-0000-4000-8000-000000000001}' AND IsActive = 1"));
        }
    }
}
