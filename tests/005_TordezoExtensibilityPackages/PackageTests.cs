// Packages (005) built by the test: saved and read back, their signature, and the install of
// their file components, on the framework and SQL Server stand-ins.
using System.IO;
using System.Reflection;
using System.Xml;
using Tordezo.Tests;
using Xunit;

namespace Tordezo.Extensibility.Packages.Tests
{
    public class PackageTests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public PackageTests(ErpFixture erp) { _erp = erp; }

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
            Assert.True(package.ProcessComponents());

            Assert.True(inside.ProcessResult);
            Assert.True(File.Exists(Path.Combine(folder, "readme.txt")));
            Assert.False(outside.ProcessResult);
            Assert.False(File.Exists(Path.Combine(_erp.WorkFolder, "escaped.txt")));
        }
    }
}
