/*
 * new CAutoTasks() builds a CAutoTasksClass; foreach over it through IEnumerable yields untyped
 * items that need casts.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CAutoTasksClass))]
    [Guid("B691931F-96DC-4541-9965-D84361C50FF3")]
    [ComImport]
    public interface CAutoTasks : _CAutoTasks, System.Collections.IEnumerable
    {
    }
}
