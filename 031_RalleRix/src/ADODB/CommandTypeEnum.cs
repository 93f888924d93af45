/*
 * Command type codes. Small values and 0x100/0x200 lie apart, and adCmdUnspecified is -1.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("0000052E-0000-0010-8000-00AA006D2EA4")]
    public enum CommandTypeEnum
    {
        adCmdFile = 0x100,
        adCmdUnknown = 8,
        [TypeLibVar((short) 0x40)]
        adCmdUnspecified = -1,
        adCmdStoredProc = 4,
        adCmdTable = 2,
        adCmdTableDirect = 0x200,
        adCmdText = 1
    }
}
