using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    /// <summary>
    /// Names _ISectionInfo under its own COM GUID, and new ISectionInfo() creates an
    /// ISectionInfoClass object.
    /// </summary>
    [CoClass(typeof(ISectionInfoClass))]
    [Guid("BF1CEB25-C397-4408-BB1B-AE5089D35422")]
    [ComImport]
    public interface ISectionInfo : _ISectionInfo
    {
    }
}
