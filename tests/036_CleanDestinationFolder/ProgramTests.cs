/*
 * Runs CleanDestinationFolder in two ways. The first test starts it as a separate mono process
 * against a temporary destination folder and a unique key under HKEY_CURRENT_USER. The second test
 * calls its Main in this process through reflection and reads the text of the message box it
 * shows.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

public class ProgramTests
{
    [Fact]
    public void RemovesTheRegFilesKeysThenDeletesTheListedFilesAndTheList()
    {
        // The folder name holds a space, so the path argument has to be quoted on the command
        // line.
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "dest dir");
        Directory.CreateDirectory(Path.Combine(dir, "sub"));
        // A GUID makes the key unique, and Flush writes it out before the child process looks for
        // it.
        string key = @"Software\Tordezo.Tests." + Guid.NewGuid().ToString("N");
        using (RegistryKey old = Registry.CurrentUser.CreateSubKey(key + @"\Old"))
            old.SetValue("Version", "1");
        Registry.CurrentUser.Flush();
        // In a registry script, a key name preceded by a minus deletes that key together with
        // everything under it.
        File.WriteAllText(Path.Combine(dir, "RemoveRegKeys.re_"), "Windows Registry Editor Version 5.00\r\n\r\n[-HKEY_CURRENT_USER\\" + key + "]\r\n");
        // Each listed path is relative to the folder; gone.dll is listed but never created.
        File.WriteAllText(Path.Combine(dir, "updater.tx_"), "old.dll\r\nsub\\old.ocx\r\ngone.dll\r\n");
        foreach (string f in new[] { "old.dll", "sub/old.ocx", "keep.dll" })
            File.WriteAllText(Path.Combine(dir, f), "x");

        // The start as the README gives it: in the folder of the regedit stand-in, which is built beside the tests.
        string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CleanDestinationFolder.exe");
        // The option and the path go in one argument, as in the -pPath syntax.
        var info = new ProcessStartInfo("mono", "\"" + exe + "\" \"-p" + dir + "\"") { UseShellExecute = false, WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory };
        // MONO_IOMAP=all lets mono resolve the backslash path sub\old.ocx and names that differ in
        // case.
        info.EnvironmentVariables["MONO_IOMAP"] = "all";
        using (Process p = Process.Start(info))
            p.WaitForExit();

        Assert.Null(Registry.CurrentUser.OpenSubKey(key));
        // Only keep.dll may remain, so the listed files, the .re_ file and the .tx_ file are all
        // gone.
        Assert.Equal(new[] { Path.Combine(dir, "keep.dll") }, Directory.GetFiles(dir, "*", SearchOption.AllDirectories));
    }

    [Fact]
    public void WithoutAPathItShowsTheSyntaxBox()
    {
        // The program's own Main, in this process (under xvfb-run): the box is read and closed as it comes up.
        string text = null;
        // The handler runs while the box's message loop is idle; it reads the box's private
        // msgbox_text field and closes the box so that Main returns.
        EventHandler answer = (s, e) =>
        {
            foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
            {
                text = (string)box.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(box);
                box.Close();
            }
        };
        Application.Idle += answer;
        try
        {
            Type program = Type.GetType("CleanDestinationFolder.Program, CleanDestinationFolder");
            // "-x" is not a -p option, so Main reports the invalid parameters.
            program.GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, new object[] { new[] { "-x" } });
        }
        finally
        {
            // The handler is removed so that it cannot touch forms opened by later code in this
            // process.
            Application.Idle -= answer;
        }
        Assert.Equal("Invalid Params: -x\nSyntax: CleanDestinationFolder -pPath\n Options:\n          -pPath   Path to clean", text);
    }
}
