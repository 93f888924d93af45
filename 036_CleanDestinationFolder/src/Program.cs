/*
 * Takes a folder from a "-p" argument and, if the folder exists, silently imports
 * RemoveRegKeys.re_ with regedit before deleting that file. It then deletes each file listed in
 * updater.tx_, followed by the list itself. Any exception ends the run without a message.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;

namespace CleanDestinationFolder
{
  internal class Program
  {
    private static void Main(string[] args)
    {
      try
      {
        if (args.Length == 0 || args[0].Substring(0, 2) != "-p")
        {
          MessageBox.Show("Invalid Params: " + string.Concat(args) + "\nSyntax: CleanDestinationFolder -pPath\n Options:\n          -pPath   Path to clean", "CleanDestinationFolder");
        }
        else
        {
          // The path follows "-p" with no space, so "-pC:\App" gives "C:\App".
          var directoryInfo = new DirectoryInfo(args[0].Substring(2));
          if (!directoryInfo.Exists)
            return;
          if (File.Exists(directoryInfo.FullName + "\\RemoveRegKeys.re_"))
          {
            var process = new Process();
            process.StartInfo.FileName = "regedit.exe";
            process.StartInfo.Arguments = "/S \"" + directoryInfo.FullName + "\\RemoveRegKeys.re_\"";
            process.Start();
            // Waiting before the delete keeps the file in place until regedit has finished reading
            // it.
            process.WaitForExit();
            File.Delete(directoryInfo.FullName + "\\RemoveRegKeys.re_");
          }
          if (File.Exists(directoryInfo.FullName + "\\updater.tx_"))
          {
            StreamReader streamReader = File.OpenText(directoryInfo.FullName + "\\updater.tx_");
            while (streamReader != null && !streamReader.EndOfStream)
            {
              // Each line is a path relative to the folder, and files that don't exist are
              // skipped.
              string path = streamReader.ReadLine();
              if (File.Exists(directoryInfo.FullName + "\\" + path))
                File.Delete(directoryInfo.FullName + "\\" + path);
            }
            streamReader.Close();
            File.Delete(directoryInfo.FullName + "\\updater.tx_");
          }
        }
      }
      catch (Exception)
      {
      }
    }
  }
}
