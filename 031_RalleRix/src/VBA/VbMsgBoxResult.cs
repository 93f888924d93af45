/*
 * Seven result codes numbered 1 to 7 with no zero member, so default(VbMsgBoxResult) matches no
 * name.
 */
using System;
using System.Runtime.InteropServices;

namespace VBA
{
    public enum VbMsgBoxResult
    {
        vbOK = 1,
        vbCancel = 2,
        vbAbort = 3,
        vbRetry = 4,
        vbIgnore = 5,
        vbYes = 6,
        vbNo = 7,
    }
}
