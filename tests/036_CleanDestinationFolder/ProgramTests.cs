using System;
using System.Diagnostics;
using System.IO;
using Xunit;

public class ProgramTests
{
    static Process Start(string args, string tools = null)
    {
        string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CleanDestinationFolder.exe");
        var info = new ProcessStartInfo("mono", "\"" + exe + "\" " + args) { UseShellExecute = false, RedirectStandardError = true };
        info.EnvironmentVariables["MONO_IOMAP"] = "all";
        if (tools != null)
            info.EnvironmentVariables["PATH"] = tools + Path.PathSeparator + info.EnvironmentVariables["PATH"];
        return Process.Start(info);
    }

    [Fact]
    public void RunsTheRegFileThenDeletesTheListedFilesAndTheList()
    {
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "dest dir");
        string tools = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(Path.Combine(dir, "sub"));
        Directory.CreateDirectory(tools);
        // regedit is not here: a script in its place records how it is called.
        string regedit = Path.Combine(tools, "regedit.exe");
        File.WriteAllText(regedit, "#!/bin/sh\necho \"$@\" > \"" + tools + "/args\"\n");
        Process.Start("chmod", "+x \"" + regedit + "\"").WaitForExit();
        File.WriteAllText(Path.Combine(dir, "RemoveRegKeys.re_"), "[-HKEY_CURRENT_USER\\Software\\Tordezo]");
        File.WriteAllText(Path.Combine(dir, "updater.tx_"), "old.dll\r\nsub\\old.ocx\r\ngone.dll\r\n");
        foreach (string f in new[] { "old.dll", "sub/old.ocx", "keep.dll" })
            File.WriteAllText(Path.Combine(dir, f), "x");

        using (Process p = Start("\"-p" + dir + "\"", tools))
            p.WaitForExit();

        Assert.Equal("/S " + dir + "\\RemoveRegKeys.re_", File.ReadAllText(Path.Combine(tools, "args")).Trim());
        Assert.Equal(new[] { Path.Combine(dir, "keep.dll") }, Directory.GetFiles(dir, "*", SearchOption.AllDirectories));
    }

    [Fact]
    public void WithoutAPathItShowsTheSyntaxBox()
    {
        // Needs a display (xvfb-run): the box stays up until OK is pressed.
        using (Process p = Start("-x"))
        {
            Assert.False(p.WaitForExit(3000), p.HasExited ? p.StandardError.ReadToEnd() : "");
            p.Kill();
        }
    }
}
