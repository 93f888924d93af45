using System;
using System.Diagnostics;
using System.IO;
using Microsoft.Win32;
using Xunit;

namespace Tordezo.AdminTool.Tests
{
    /// <summary>
    /// The admin tool as the setup runs it: `mono TordezoAdminTool.exe -r&lt;Action&gt; [-p&lt;param&gt;]…`.
    /// Its exit code is the int Main returns, seen by the shell as one byte (-1 as 255, -15 as 241).
    /// </summary>
    public class AdminToolTests
    {
        static int Run(params string[] args) => Run(out _, args);

        /// <summary>Runs the tool; <paramref name="error"/> is what it and the programs it starts wrote to standard error.</summary>
        static int Run(out string error, params string[] args)
        {
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TordezoAdminTool.exe");
            var info = new ProcessStartInfo("mono", "\"" + exe + "\" " + string.Join(" ", Array.ConvertAll(args, a => "\"" + a + "\""))) { UseShellExecute = false, RedirectStandardError = true };
            using (Process process = Process.Start(info))
            {
                error = process.StandardError.ReadToEnd();
                process.WaitForExit();
                return (sbyte)process.ExitCode;
            }
        }

        [Fact]
        public void ArgumentsAndExitCodes()
        {
            Assert.Equal(-15, Run("RegisterOfficeAddin"));
            Assert.Equal(-15, Run("-rStartService", "-x"));
            Assert.Equal(0, Run());
            Assert.Equal(0, Run("-rNoSuchAction"));
            // A missing parameter, and a service that cannot be reached, report minus one.
            Assert.Equal(-1, Run("-rUnregisterOfficeAddin"));
            Assert.Equal(-1, Run("-rStartService", "-p.", "-pTordezo Automation Manager"));
        }

        [Fact]
        public void ReinstallServiceRunsTheUninstallerAndReportsItsFailure()
        {
            // The uninstaller, beside the framework, asks Mono's Service Control Manager for its services, which
            // Mono does not implement: it fails, and the reinstall reports minus one.
            Assert.Equal(-1, Run(out string error, "-rReinstallService"));
            Assert.Contains("Tordezo.Automation.Manager.Uninstall.Uninstall.Main", error);
        }

        [Fact]
        public void RegistersAndUnregistersTheOfficeAddin()
        {
            string key = @"SOFTWARE\Microsoft\Office\Outlook\Addins\Tordezo.Tests." + Guid.NewGuid().ToString("N");
            using (RegistryKey stale = Registry.LocalMachine.CreateSubKey(key))
                stale.SetValue("Stale", "left from before");

            Assert.Equal(1, Run("-rRegisterOfficeAddin", "-p" + key, "-pFriendlyName", "-pTordezo", "-pDescription", "-pLoadBehavior", "-p3"));
            using (RegistryKey addin = Registry.LocalMachine.OpenSubKey(key))
            {
                Assert.Equal("Tordezo", addin.GetValue("FriendlyName"));
                Assert.Equal("Tordezo", addin.GetValue("Description"));
                Assert.Equal(3, addin.GetValue("LoadBehavior"));
                Assert.Null(addin.GetValue("Stale"));
            }

            Assert.Equal(1, Run("-rUnregisterOfficeAddin", "-p" + key));
            Assert.Null(Registry.LocalMachine.OpenSubKey(key));
        }
    }
}
