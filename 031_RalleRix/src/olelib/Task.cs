/*
 * CoClass interface: new Task() creates a TaskClass, used through ITask.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(TaskClass))]
    [Guid("2A30CBC6-F567-5B6E-8B92-07EBEA2C7A09")]
    [ComImport]
    public interface Task : ITask
    {
    }
}
