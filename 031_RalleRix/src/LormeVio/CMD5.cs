/*
 * Creatable with new, which builds a CMD5Class behind the _CMD5 members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CMD5Class))]
    [Guid("A49FD0E2-A86F-4035-8C8F-BE18FA22C42A")]
    [ComImport]
    public interface CMD5 : _CMD5
    {
    }
}
