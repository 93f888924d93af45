/*
 * CoClass interface: new ACLMRU() creates an ACLMRUClass, seen through IEnumString and IACList.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(ACLMRUClass))]
    [Guid("CFA73C3B-6B5C-57FD-9CD0-AF78FAC49FF1")]
    [ComImport]
    public interface ACLMRU : IEnumString, IACList
    {
    }
}
