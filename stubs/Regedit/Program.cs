// regedit: a plain stand-in for Windows' Registry Editor, which is not here. Run as the setup runs it,
// `regedit.exe /S <file>`, it imports each .reg file given, silently, into Mono's registry (Microsoft.Win32).
// It applies the file's key removals, lines `[-HKEY_…\key]`, each deleting the key and all below it, which is
// what the setup's RemoveRegKeys.re_ holds (036); other lines are left alone.
//
//   regedit.exe [/S] <file.reg>…
// Mono starts a managed program that it finds on PATH by its bare name, which only the current folder resolves:
// 036 is started with this folder as its current folder.
using System;
using System.Collections.Generic;
using System.IO;
using Microsoft.Win32;

namespace Tordezo.Stubs.Regedit
{
    public static class Program
    {
        static readonly Dictionary<string, RegistryKey> Roots = new Dictionary<string, RegistryKey>(StringComparer.OrdinalIgnoreCase)
        {
            { "HKEY_CLASSES_ROOT", Registry.ClassesRoot },
            { "HKEY_CURRENT_USER", Registry.CurrentUser },
            { "HKEY_LOCAL_MACHINE", Registry.LocalMachine },
            { "HKEY_USERS", Registry.Users },
            { "HKEY_CURRENT_CONFIG", Registry.CurrentConfig },
        };

        public static void Main(string[] args)
        {
            foreach (string arg in args)
            {
                if (arg.Equals("/S", StringComparison.OrdinalIgnoreCase))
                    continue;
                foreach (string line in File.ReadAllLines(arg))
                {
                    string text = line.Trim();
                    if (!text.StartsWith("[-") || !text.EndsWith("]"))
                        continue;
                    string[] key = text.Substring(2, text.Length - 3).Split(new[] { '\\' }, 2);
                    if (key.Length == 2)
                        Roots[key[0]].DeleteSubKeyTree(key[1], false);
                }
            }
        }
    }
}
