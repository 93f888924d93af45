/*
 * Style values in separate ranges that can be summed: buttons 0–5, icons 16–64, default button in
 * steps of 256, then single-bit options. vbYesNo + vbQuestion + vbDefaultButton2 gives 4 + 32 +
 * 256 = 292.
 */
using System;
using System.Runtime.InteropServices;

namespace VBA
{
    public enum VbMsgBoxStyle
    {
        vbOKOnly = 0,
        vbOKCancel = 1,
        vbAbortRetryIgnore = 2,
        vbYesNoCancel = 3,
        vbYesNo = 4,
        vbRetryCancel = 5,
        vbCritical = 16,
        vbQuestion = 32,
        vbExclamation = 48,
        vbInformation = 64,
        /// <summary>
        /// vbOKOnly, vbDefaultButton1 and vbApplicationModal are all 0, so converting 0 back to a
        /// name cannot tell them apart.
        /// </summary>
        vbDefaultButton1 = 0,
        vbDefaultButton2 = 256,
        vbDefaultButton3 = 512,
        vbDefaultButton4 = 768,
        vbApplicationModal = 0,
        vbSystemModal = 4096,
        vbMsgBoxHelpButton = 16384,
        vbMsgBoxRight = 524288,
        vbMsgBoxRtlReading = 1048576,
        vbMsgBoxSetForeground = 65536,
    }
}
