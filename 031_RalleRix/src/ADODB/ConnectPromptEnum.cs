/*
 * Connection prompt modes numbered 1 to 4, from always prompting to never prompting.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000520-0000-0010-8000-00AA006D2EA4")]
    public enum ConnectPromptEnum
    {
        adPromptAlways = 1,
        adPromptComplete = 2,
        adPromptCompleteRequired = 3,
        adPromptNever = 4
    }
}
