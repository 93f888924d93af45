/*
 * Lets new CWorkingDialog() create CWorkingDialogClass; every member is inherited from
 * _CWorkingDialog.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CWorkingDialogClass))]
    [Guid("AA33FB7D-B4A7-4C1B-B419-A69522EDD8B0")]
    [ComImport]
    public interface CWorkingDialog : _CWorkingDialog
    {
    }
}
