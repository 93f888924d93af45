// Framework stand-in: the framework's registry access (DynaRegistry.CRegistry) over
// Microsoft.Win32. Values sit under Software\Tordezo\Framework\<section> of the current user,
// or of the local machine for the machine roots.
using Microsoft.Win32;

namespace Tordezo.Stubs.Framework
{
    public class CRegistryClass : DynaRegistry.CRegistry
    {
        const string BasePath = @"Software\Tordezo\Framework\";

        static RegistryKey Root(DynaRegistry.RegistryRootEnum root)
        {
            return root.ToString().ToUpperInvariant().Replace("_", "").Contains("MACHINE") ? Registry.LocalMachine : Registry.CurrentUser;
        }

        public string GetSetting(DynaRegistry.RegistryRootEnum Root, string Section, string Key, string Default = "", bool CreateIfMissing = false)
        {
            string value = Read(CRegistryClass.Root(Root), Section, Key);
            if (value == null)
            {
                if (CreateIfMissing)
                    Write(CRegistryClass.Root(Root), Section, Key, Default);
                return Default;
            }
            return value;
        }

        public void SaveSetting(DynaRegistry.RegistryRootEnum Root, string Section, string Key, string Setting)
        {
            Write(CRegistryClass.Root(Root), Section, Key, Setting);
        }

        public void DeleteSetting(DynaRegistry.RegistryRootEnum Root, string Section, string Key = "")
        {
            RegistryKey root = CRegistryClass.Root(Root);
            using (RegistryKey key = root.OpenSubKey(BasePath + Section, true))
            {
                if (key == null)
                    return;
                if (string.IsNullOrEmpty(Key))
                    root.DeleteSubKeyTree(BasePath + Section, false);
                else
                    key.DeleteValue(Key, false);
            }
        }

        public void SaveCustomSetting(DynaRegistry.RegistryRootEnum Root, string KeyPath, string Key, string Setting)
        {
            using (RegistryKey key = CRegistryClass.Root(Root).CreateSubKey(KeyPath))
                key.SetValue(Key, Setting ?? "");
        }

        public void SaveCustomDWordSetting(DynaRegistry.RegistryRootEnum Root, string KeyPath, string Key, int Setting)
        {
            using (RegistryKey key = CRegistryClass.Root(Root).CreateSubKey(KeyPath))
                key.SetValue(Key, Setting, RegistryValueKind.DWord);
        }

        /// <summary>The value; with no value name, the key and all below it.</summary>
        public void DeleteCustomSetting(DynaRegistry.RegistryRootEnum Root, string KeyPath, string Key = "")
        {
            RegistryKey root = CRegistryClass.Root(Root);
            if (string.IsNullOrEmpty(Key))
            {
                root.DeleteSubKeyTree(KeyPath, false);
                return;
            }
            using (RegistryKey key = root.OpenSubKey(KeyPath, true))
            {
                if (key != null)
                    key.DeleteValue(Key, false);
            }
        }

        internal static string Read(RegistryKey root, string section, string name)
        {
            using (RegistryKey key = root.OpenSubKey(BasePath + section))
            {
                object value = key == null ? null : key.GetValue(name);
                return value == null ? null : value.ToString();
            }
        }

        internal static void Write(RegistryKey root, string section, string name, string value)
        {
            using (RegistryKey key = root.CreateSubKey(BasePath + section))
                key.SetValue(name, value ?? "");
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
