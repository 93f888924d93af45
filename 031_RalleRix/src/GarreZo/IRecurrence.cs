/*
 * Creatable wrapper for _IRecurrence; new IRecurrence() makes an IRecurrenceClass instead of
 * failing to compile as an interface normally would.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(IRecurrenceClass))]
    [Guid("1D466F13-9810-4EBB-BE3F-58447FD76143")]
    [ComImport]
    public interface IRecurrence : _IRecurrence
    {
    }
}
