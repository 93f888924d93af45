/*
 * Writing new CSegDefHandler() creates a CSegDefHandlerClass and returns it through this
 * interface, which adds nothing to _CSegDefHandler.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using RalleRix;

namespace ValraTro
{
    [CoClass(typeof(CSegDefHandlerClass))]
    [Guid("E6296A7B-09AF-4B0C-8F38-A17150122C55")]
    [ComImport]
    public interface CSegDefHandler : _CSegDefHandler
    {
    }
}
