/*
 * Lists six codes, 0 to 5, telling why a form is being unloaded; values are set explicitly because
 * the listed order is not numeric.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4C0-FAC9-11CF-8425-00A0C9110056")]
    public enum QueryUnloadConstants
    {
        vbAppTaskManager = 3,
        vbAppWindows = 2,
        vbFormCode = 1,
        vbFormControlMenu = 0,
        vbFormMDIForm = 4,
        vbFormOwner = 5
    }
}
