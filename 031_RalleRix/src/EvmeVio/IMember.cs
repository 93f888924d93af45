/*
 * new IMember() creates an IMemberClass with the _IMember members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IMemberClass))]
    [Guid("9D8824A9-76F3-4D57-97B0-DEC7D4696DA3")]
    [ComImport]
    public interface IMember : global::EvmeVio._IMember
    {
    }
}
