// Framework stand-in: finds a class by the name COM would create it by (its ProgId attribute,
// else its full name) among the assemblies of the process, as the core's CreateObject did
// through the registry; else among the suite's assemblies that lie in the suite's folders (the
// framework's, and those of the loaded assemblies that hold ProgIds), which its setup registers.
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;

namespace Tordezo.Stubs.Framework
{
    static class ClassFactory
    {
        internal static Type Find(string name)
        {
            var folders = new List<string> { Folder(typeof(ClassFactory).Assembly) };
            return Find(name, AppDomain.CurrentDomain.GetAssemblies(), folders) ?? Find(name, SuiteAssemblies(folders), folders);
        }

        static Type Find(string name, IEnumerable<Assembly> assemblies, List<string> folders)
        {
            Type byName = null;
            foreach (var assembly in assemblies)
            {
                Type[] types;
                try { types = assembly.GetTypes(); }
                catch (System.Reflection.ReflectionTypeLoadException ex) { types = ex.Types; }
                foreach (Type type in types)
                {
                    if (type == null || !type.IsClass || type.IsAbstract) continue;
                    var progId = (ProgIdAttribute)Attribute.GetCustomAttribute(type, typeof(ProgIdAttribute));
                    if (progId != null && !assembly.IsDynamic && !assembly.GlobalAssemblyCache && assembly.Location.Length > 0
                        && !folders.Contains(Folder(assembly)))
                        folders.Add(Folder(assembly));
                    // Where two classes carry the same ProgId, the one that also has that full name is it.
                    if (progId != null && string.Equals(progId.Value, name, StringComparison.OrdinalIgnoreCase)
                        && !Array.Exists(types, t => t != null && t != type && string.Equals(t.FullName, name, StringComparison.OrdinalIgnoreCase)
                                                     && Attribute.GetCustomAttribute(t, typeof(ProgIdAttribute)) is ProgIdAttribute p && string.Equals(p.Value, name, StringComparison.OrdinalIgnoreCase)))
                        return type;
                    if (byName == null && string.Equals(type.FullName, name, StringComparison.OrdinalIgnoreCase) && type.GetConstructor(Type.EmptyTypes) != null)
                        byName = type;
                }
            }
            return byName;
        }

        /// <summary>The folder the assembly was loaded from (not its shadow copy's).</summary>
        static string Folder(Assembly assembly)
        {
            return Path.GetDirectoryName(new Uri(assembly.CodeBase).LocalPath);
        }

        /// <summary>The assemblies of the suite's folders that the process has not loaded, loaded one by one.</summary>
        static IEnumerable<Assembly> SuiteAssemblies(List<string> folders)
        {
            var loaded = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (var assembly in AppDomain.CurrentDomain.GetAssemblies())
                loaded.Add(assembly.GetName().Name);
            foreach (string folder in folders.ToArray())
                foreach (string file in Directory.GetFiles(folder, "*.dll"))
                {
                    Assembly assembly = null;
                    try
                    {
                        if (loaded.Add(AssemblyName.GetAssemblyName(file).Name))
                            assembly = Assembly.LoadFrom(file);
                    }
                    catch (BadImageFormatException) { }
                    catch (FileLoadException) { }
                    if (assembly != null)
                        yield return assembly;
                }
        }
    }
}
