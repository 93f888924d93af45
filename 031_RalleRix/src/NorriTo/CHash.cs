/*
 * COM interface CHash over _CHash; new CHash() creates a CHashClass object through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace NorriTo
{
    [CoClass(typeof(CHashClass))]
    [Guid("8DD7B13D-DD1E-4D1B-A4FE-717BF6A58D1F")]
    [ComImport]
    public interface CHash : _CHash
    {
    }
}
