/*
 * CoClass interface: new ACLHistory() creates an ACLHistoryClass, typed as both IEnumString and
 * IACList.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(ACLHistoryClass))]
    [Guid("EA96E23C-8D3A-5E6E-A6E5-E133D9D853B8")]
    [ComImport]
    public interface ACLHistory : IEnumString, IACList
    {
    }
}
