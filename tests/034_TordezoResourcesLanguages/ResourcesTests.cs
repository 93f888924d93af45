/*
 * Builds language files in a temporary folder and checks how a Resources instance resolves a text
 * id through them. The first test drives fallback through the RequestResourcesAddonId event. The
 * second test passes add-on ids directly and checks that unloading one language leaves the others
 * loaded and lets it be read from disk again.
 */
using System;
using System.IO;
using Tordezo.Resources.Languages;
using Xunit;

namespace TordezoResourcesLanguages.Tests
{
    /// <summary>
    /// A text is looked up in the display culture's language file, then in the default culture's
    /// (0409), then in the system file defaultlanguage.xml; a text found nowhere shows as *id*.
    /// </summary>
    public class ResourcesTests : IDisposable
    {
        /// <summary>
        /// xUnit makes a new instance for each test, so every test gets its own folder, and Dispose
        /// removes it.
        /// </summary>
        readonly string _folder = Path.Combine(Path.GetTempPath(), "Resources-" + Guid.NewGuid().ToString("N"));

        /// <summary>
        /// Entries are numbered from 1 in the order given; for example, texts "One" and "Two" give
        /// entry ids 1 and 2 and a project count of 2.
        /// </summary>
        static string LanguageFile(string lcid, string guid, params string[] texts)
        {
            string entries = "";
            for (int i = 0; i < texts.Length; i++)
                entries += "<entry id=\"" + (i + 1) + "\">" + texts[i] + "</entry>";
            return "<language schemaVersion=\"2\" lcid=\"" + lcid + "\" guid=\"" + guid + "\"><project name=\"Common\" count=\"" + texts.Length + "\">" + entries + "</project></language>";
        }

        [Fact]
        public void TextFallsBackFromDisplayCultureToEnglishToSystemFileToId()
        {
            Directory.CreateDirectory(Path.Combine(_folder, "resource"));
            // French holds only id 1, English ids 1 and 2, and the system file ids 1 to 3, so ids
            // 1 to 4 each stop at a different level.
            File.WriteAllText(Path.Combine(_folder, "resource", "{FR}.xml"), LanguageFile("040C", "{FR}", "Un"));
            File.WriteAllText(Path.Combine(_folder, "resource", "{EN}.xml"), LanguageFile("0409", "{EN}", "One", "Two"));
            File.WriteAllText(Path.Combine(_folder, "defaultlanguage.xml"), LanguageFile("0409", "", "One", "Two", "Three"));

            var resources = new Resources();
            resources.PathUserResources = _folder;
            resources.PathSystemResources = _folder;
            // GetString gets an empty add-on id here, so this handler names the file: 040C maps to
            // {FR}, 0409 to {EN}, and any other LCID to an empty id.
            resources.RequestResourcesAddonId += delegate (string lcid, ref string addonId)
            {
                addonId = lcid == "040C" ? "{FR}" : lcid == "0409" ? "{EN}" : "";
            };

            Assert.Equal("Un", resources.GetString(1, "Common", "040C", ""));
            Assert.Equal("Two", resources.GetString(2, "Common", "040C", ""));
            Assert.Equal("Three", resources.GetString(3, "Common", "040C", ""));
            // Id 4 is in no file, so the id wrapped in asterisks comes back.
            Assert.Equal("*4*", resources.GetString(4, "Common", "040C", ""));
        }

        /// <summary>
        /// Builds the object UnloadResource takes, filled only with the hex LCID and the add-on id.
        /// </summary>
        static RalleRix.CCultureClass Culture(string lcid, string guid)
        {
            return new RalleRix.CCultureClass { LCIDHex = lcid, AddonId = guid };
        }

        // Unloading a language keeps the others, and a language unloaded is read again on its next use.
        [Fact]
        public void UnloadedLanguageLeavesTheOthersAndIsReadAgain()
        {
            Directory.CreateDirectory(Path.Combine(_folder, "resource"));
            File.WriteAllText(Path.Combine(_folder, "resource", "{FR}.xml"), LanguageFile("040C", "{FR}", "Un"));
            File.WriteAllText(Path.Combine(_folder, "resource", "{EN}.xml"), LanguageFile("0409", "{EN}", "One"));
            File.WriteAllText(Path.Combine(_folder, "resource", "{ES}.xml"), LanguageFile("0C0A", "{ES}", "Uno"));
            var resources = new Resources();
            resources.PathUserResources = _folder;
            resources.PathSystemResources = _folder;

            Assert.Equal("Un", resources.GetString(1, "Common", "040C", "{FR}"));
            Assert.Equal("One", resources.GetString(1, "Common", "0409", "{EN}"));
            // After English is unloaded, Spanish is read for the first time and French still
            // answers.
            resources.UnloadResource(Culture("0409", "{EN}"));
            Assert.Equal("Uno", resources.GetString(1, "Common", "0C0A", "{ES}"));
            Assert.Equal("Un", resources.GetString(1, "Common", "040C", "{FR}"));

            resources.UnloadResource(Culture("040C", "{FR}"));
            resources.UnloadResource(Culture("0C0A", "{ES}"));
            // French and Spanish are now both unloaded, so this text is read again from {FR}.xml.
            Assert.Equal("Un", resources.GetString(1, "Common", "040C", "{FR}"));
        }

        public void Dispose()
        {
            // The recursive delete also removes the resource subfolder and the files in it.
            Directory.Delete(_folder, true);
        }
    }
}
