/*
 * new TaskbarList() creates a TaskbarListClass via CoClass; its members come only from
 * ITaskbarList.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(TaskbarListClass))]
    [Guid("7A64756C-4B0A-5A2C-A8FB-7619913D9864")]
    [ComImport]
    public interface TaskbarList : ITaskbarList
    {
    }
}
