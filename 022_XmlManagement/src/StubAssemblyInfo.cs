using System;
using System.Reflection;

[assembly: CLSCompliant(true)]
[assembly: AssemblyProduct("Tordezo.Resources.XmlManagement")]
