/*
 * Tests the Zip wrapper in three ways. They zip a wildcard file list with a password, then count,
 * list, find and unzip the entries, including a run with a wrong password that raises
 * UnZipFileFailure. They check the error text and return values for missing inputs. They check
 * that an entry named with "../" is not written outside the target folder.
 */
using System.IO;
using System.Linq;
using ICSharpCode.SharpZipLib.Zip;
using Xunit;

namespace Tordezo.Common.Components.Zip.Tests
{
    public class ZipTests
    {
        /// <summary>
        /// Each call creates a fresh, randomly named folder under the temp path.
        /// </summary>
        static string NewFolder()
        {
            string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            Directory.CreateDirectory(folder);
            return folder;
        }

        [Fact]
        public void ZipsMatchingFilesThenReadsAndUnzipsTheArchive()
        {
            string source = NewFolder();
            File.WriteAllText(Path.Combine(source, "a.txt"), "alpha");
            File.WriteAllText(Path.Combine(source, "b.log"), "beta");
            File.WriteAllText(Path.Combine(source, "c.txt"), "gamma");
            string archive = Path.Combine(NewFolder(), "out.zip");

            var zip = new Zip { Password = "secret" };
            var files = new FileNameCollection();
            // The wildcard selects a.txt and c.txt but not b.log, which gives the count of 2
            // below.
            files.Add(Path.Combine(source, "*.txt"));
            Assert.True(zip.ZipFiles(files, archive));

            Assert.Equal(2, zip.ArchiveFilesCount(archive));
            // "C.TXT" matches the stored c.txt, so the name lookup ignores case.
            Assert.True(zip.FileInArchive("C.TXT", archive));
            Assert.False(zip.FileInArchive("b.log", archive));
            FileNameCollection list = zip.ArchiveFilesList(archive);
            // Entries are compared by file name only and sorted, because the listed names may
            // carry folder parts.
            Assert.Equal(new[] { "a.txt", "c.txt" }, Enumerable.Range(0, list.ListCount()).Select(i => Path.GetFileName(list[i])).OrderBy(n => n));

            int failures = 0;
            // The handler counts each failure and sets Cancel on it.
            zip.UnZipFileFailure += (sender, args) => { failures++; args.Cancel = true; };
            string target = NewFolder();
            Assert.True(zip.UnZipFiles(archive, target), zip.Error);
            Assert.Equal(0, failures);
            // The search covers subfolders, since the extracted file may sit under a folder taken
            // from the entry path.
            string unzipped = Directory.GetFiles(target, "a.txt", SearchOption.AllDirectories).Single();
            Assert.Equal("alpha", File.ReadAllText(unzipped));

            zip.Password = "wrong";
            // With the wrong password, extraction fails, and the single failure event raised takes
            // the count from 0 to 1.
            Assert.False(zip.UnZipFiles(archive, NewFolder()));
            Assert.Equal(1, failures);
        }

        [Fact]
        public void RefusesMissingInputs()
        {
            var zip = new Zip();
            string missing = Path.Combine(NewFolder(), "none.zip");
            // An empty file list is refused before any archive is written.
            Assert.False(zip.ZipFiles(new FileNameCollection(), missing));
            Assert.Equal("Missing Files", zip.Error);
            var files = new FileNameCollection();
            files.Add(Path.Combine(NewFolder(), "*.txt"));
            // The output folder does not exist, so the error is prefixed with the method name.
            Assert.False(zip.ZipFiles(files, Path.Combine(missing + ".folder", "out.zip")));
            Assert.StartsWith("ZipFiles - ", zip.Error);
            // A null target is checked before the archive's existence.
            Assert.False(zip.UnZipFiles(missing, null));
            Assert.Equal("Missing output file", zip.Error);
            Assert.False(zip.UnZipFiles(missing, NewFolder()));
            Assert.Contains("does not exist", zip.Error);
            // A missing archive gives 0, null and false rather than an exception.
            Assert.Equal(0, zip.ArchiveFilesCount(missing));
            Assert.Null(zip.ArchiveFilesList(missing));
            Assert.False(zip.FileInArchive("a.txt", missing));
        }

        [Fact]
        public void UnzipKeepsEntriesInsideTheTargetFolder()
        {
            string folder = NewFolder();
            string archive = Path.Combine(folder, "slip.zip");
            // SharpZipLib's ZipOutputStream writes the entry names exactly as given, including the
            // "../" one.
            using (var output = new ZipOutputStream(File.Create(archive)))
            {
                output.PutNextEntry(new ZipEntry("../evil.txt"));
                output.Write(new byte[] { 65 }, 0, 1);
                output.PutNextEntry(new ZipEntry("good.txt"));
                output.Write(new byte[] { 66 }, 0, 1);
            }
            string target = Path.Combine(folder, "target");
            Directory.CreateDirectory(target);

            var zip = new Zip();
            // The call fails on the escaping entry but still extracts good.txt, whose single byte
            // 66 reads back as "B".
            Assert.False(zip.UnZipFiles(archive, target));
            Assert.Contains("outside the target directory", zip.Error);
            Assert.False(File.Exists(Path.Combine(folder, "evil.txt")));
            Assert.Equal("B", File.ReadAllText(Path.Combine(target, "good.txt")));
        }
    }
}
