// Framework stand-in: finds a class by the name COM would create it by (its ProgId attribute,
// else its full name) among the assemblies of the process, as the core's CreateObject did
// through the registry.
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Stubs.Framework
{
    static class ClassFactory
    {
        internal static Type Find(string name)
        {
            Type byName = null;
            foreach (var assembly in AppDomain.CurrentDomain.GetAssemblies())
            {
                Type[] types;
                try { types = assembly.GetTypes(); }
                catch (System.Reflection.ReflectionTypeLoadException ex) { types = ex.Types; }
                foreach (Type type in types)
                {
                    if (type == null || !type.IsClass || type.IsAbstract) continue;
                    var progId = (ProgIdAttribute)Attribute.GetCustomAttribute(type, typeof(ProgIdAttribute));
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
    }
}
