/*
 * Access-mode values laid out as bits, such as ReadWrite 3 = Read 1 | Write 2 and ShareExclusive
 * 12 = DenyRead 4 | DenyWrite 8.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000521-0000-0010-8000-00AA006D2EA4")]
    public enum ConnectModeEnum
    {
        adModeRead = 1,
        adModeReadWrite = 3,
        adModeRecursive = 0x400000,
        adModeShareDenyRead = 4,
        adModeShareDenyWrite = 8,
        adModeShareExclusive = 12,
        adModeWrite = 2,
        adModeUnknown = 0,
        adModeShareDenyNone = 0x10
    }
}
