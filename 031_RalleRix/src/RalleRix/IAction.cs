/*
 * Lets new IAction() create IActionClass, and redeclares Name as read-write and Description and
 * SupportedObjects as read-only on top of _IAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IActionClass))]
    [Guid("01C7427F-1C60-46E5-9F65-40398390A7C9")]
    [ComImport]
    public interface IAction : _IAction
    {
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
        SupportedObjectsEnum SupportedObjects { get; }
    }

    /// <summary>
    /// Flags lets values be combined bitwise, though only the value 1 is defined.
    /// </summary>
    [Flags]
    public enum SupportedObjectsEnum
    {
        SuppordedObjectSection = 1,
    }
}
