/*
 * CoClass interface: new ACListISF() creates an ACListISFClass, typed as IEnumString and IACList.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(ACListISFClass))]
    [Guid("EEDC9D3E-ED3F-512C-83D8-45D8875CC93D")]
    [ComImport]
    public interface ACListISF : IEnumString, IACList
    {
    }
}
