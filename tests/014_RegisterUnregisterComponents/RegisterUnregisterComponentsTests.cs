/*
 * Runs the RegisterUnregisterComponents program under mono on a fresh folder tree and compares its
 * output lines, sorted, with the expected ones. Each file the program picks for an action shows up
 * as one error line, so the lines show which files it chose and which action it took for each.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

public class RegisterUnregisterComponentsTests
{
    static string Tree()
    {
        string root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        foreach (string d in new[] { "sub", ".hidden", "X", "X.ignore" })
            Directory.CreateDirectory(Path.Combine(root, d));
        // The files are empty because only their names matter: a.dll has a type library beside it,
        // c.dll has a .gac file, Tool.exe has a .register file, and b.dll has no partner and is
        // expected to be left out.
        foreach (string f in new[] { "a.dll", "a.tlb", "b.dll", "c.dll", "c.dll.gac", "Tool.exe", "Tool.exe.register",
                                     "sub/f.dll", "sub/f.tlb", ".hidden/h.dll", ".hidden/h.tlb", "X/x.dll", "X/x.tlb" })
            File.WriteAllText(Path.Combine(root, f), "");
        return root;
    }

    static string[] Run(string args)
    {
        string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegisterUnregisterComponents.exe");
        var info = new ProcessStartInfo("mono", "\"" + exe + "\" " + args) { UseShellExecute = false, RedirectStandardOutput = true };
        using (Process p = Process.Start(info))
        {
            string output = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            // Output is split on '\n' and sorted ordinally, as Sorted does with the expected
            // lines, so the comparison does not depend on the order in which folders are walked.
            return output.Split(new[] { '\n' }, StringSplitOptions.RemoveEmptyEntries).OrderBy(l => l, StringComparer.Ordinal).ToArray();
        }
    }

    static string[] Sorted(params string[] lines) => lines.OrderBy(l => l, StringComparer.Ordinal).ToArray();

    // The Windows tools (regsvr32, regasm, gacutil) are not here, so each action picked reports that it could not launch.
    [Fact]
    public void RegisterPicksAToolPerFileAndSkipsHiddenAndIgnoredFolders()
    {
        string root = Tree();
        // Files under .hidden, and under X next to the X.ignore folder, must not appear; a second
        // folder after ';' that does not exist gets its own line.
        Assert.Equal(Sorted(
            "Error - '" + root + "/a.dll' Registration failled",
            "Error - '" + root + "/c.dll' Installation failled",
            "Error - '" + root + "/Tool.exe' Registration failled",
            "Error - '" + root + "/sub/f.dll' Registration failled",
            "Folder Completed",
            "Folder '" + root + "/missing' could not be found"),
            Run("-v \"-p" + root + ";" + root + "/missing\""));
        // Without -v the program prints nothing, its error lines included.
        Assert.Empty(Run("-p" + root));
    }

    [Fact]
    public void UnregisterTakesTheUninstallForms()
    {
        string root = Tree();
        // With -u the .gac file's dll is reported by its bare name 'c' for removal, while the
        // others keep their full paths.
        Assert.Equal(Sorted(
            "Error - '" + root + "/a.dll' Unregistration failled",
            "Error - 'c' Remove failled",
            "Error - '" + root + "/Tool.exe' Unregistration failled",
            "Error - '" + root + "/sub/f.dll' Unregistration failled",
            "Folder Completed"),
            Run("-u -v \"-p" + root + "\""));
    }
}
