/*
 * Lists the selection modes that ShowQuickList accepts; omitting that argument passes msmNone.
 */
namespace DynaSearchLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("615321A1-0351-4B13-86EC-07A58CBDD9FB")]
    public enum MultiSelectMode
    {
        msmCheckbox = 2,
        msmCheckboxSorted = 3,
        /// <summary>
        /// Value zero, so default(MultiSelectMode) is msmNone.
        /// </summary>
        msmNone = 0,
        msmNormal = 1
    }
}
