/*
 * Declares Command, whose CoClass attribute lets new Command() create a CommandClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace ADODB
{
    [CoClass(typeof(CommandClass))]
    [Guid("7C57FC5F-A926-5D58-8E72-04C6D93C9EFA")]
    [ComImport]
    public interface Command : _Command
    {
    }
}
