/*
 * new IMembers() creates an IMembersClass that foreach can iterate through IEnumerable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IMembersClass))]
    [Guid("5AE50056-1DE4-4336-AC6D-75E480269BC4")]
    [ComImport]
    public interface IMembers : global::EvmeVio._IMembers, global::System.Collections.IEnumerable
    {
    }
}
