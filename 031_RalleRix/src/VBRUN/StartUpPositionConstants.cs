/*
 * Chooses where a form first appears, from 0 for manual placement through 3 for the Windows
 * default.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("4BAE98E0-29DA-11D0-A369-00A0C90F26FA")]
    public enum StartUpPositionConstants
    {
        vbStartUpManual = 0,
        vbStartUpOwner = 1,
        vbStartUpScreen = 2,
        vbStartUpWindowsDefault = 3
    }
}
