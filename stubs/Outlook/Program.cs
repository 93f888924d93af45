// Outlook stand-in: the program. Loads the add-in the way Outlook does (its assembly, then the class
// registered under its ProgId, as IDTExtensibility2: OnConnection, then the explorer opening) and
// shows the explorer window.
// Start: mono Outlook.exe [add-in assembly] [data folder]
using System;
using System.IO;
using System.Reflection;
using Extensibility;
using Microsoft.Office.Interop.Outlook;

namespace Tordezo.Stubs.Outlook
{
    public static class Program
    {
        public const string AddInProgId = "Tordezo.Accounting.Addins.Outlook.11";

        [STAThread]
        public static int Main(string[] args)
        {
            string exeFolder = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
            string addInPath = args.Length > 0 ? args[0] : Path.Combine(exeFolder, "../../../../013_TordezoAccountingAddinsOutlook/src/bin/Debug/Tordezo.Accounting.Addins.Outlook.dll");
            string dataFolder = args.Length > 1 ? args[1] : Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Tordezo", "Outlook");

            // CreateObject finds a class by its ProgId among the assemblies of the program's folder:
            // as Outlook runs an add-in from where it is installed, run in a domain based there.
            string addInFolder = Path.GetDirectoryName(Path.GetFullPath(addInPath));
            if (Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory).TrimEnd('/') != addInFolder)
            {
                AppDomain domain = AppDomain.CreateDomain("Outlook", null, new AppDomainSetup { ApplicationBase = addInFolder });
                return domain.ExecuteAssembly(Assembly.GetExecutingAssembly().Location, new[] { addInPath, dataFolder });
            }

            System.Windows.Forms.Application.EnableVisualStyles();

            var application = new OutlookApplication(dataFolder);
            IDTExtensibility2 addIn = Connect(application, Path.GetFullPath(addInPath));

            ExplorerWindow explorer = application.OpenExplorer(application.Inbox);
            Array custom = new object[0];
            addIn.OnStartupComplete(ref custom);

            System.Windows.Forms.Application.Run(new MainForm(application, explorer));

            addIn.OnBeginShutdown(ref custom);
            addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, ref custom);
            return 0;
        }

        // What Outlook does with an add-in registered under AddInProgId: the running Outlook is
        // made reachable (New Application), the class is created by its ProgId and connected.
        public static IDTExtensibility2 Connect(OutlookApplication application, string addInPath)
        {
            ApplicationClass.Running = application;
            Assembly.LoadFrom(addInPath);
            var addIn = (IDTExtensibility2)Microsoft.VisualBasic.Interaction.CreateObject(AddInProgId);
            Array custom = new object[0];
            addIn.OnConnection(application, ext_ConnectMode.ext_cm_Startup, addIn, ref custom);
            return addIn;
        }
    }
}
