/*
 * new IDrillDown() creates an IDrillDownClass whose members come from _IDrillDown.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace DynaSearchLib
{
    [CoClass(typeof(IDrillDownClass))]
    [Guid("AFA81B31-F4D4-4997-8BD2-15FEA318B635")]
    [ComImport]
    public interface IDrillDown : _IDrillDown
    {
    }
}
