/*
 * Connection options: asynchronous connect is 0x10, and unspecified is -1.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000541-0000-0010-8000-00AA006D2EA4")]
    public enum ConnectOptionEnum
    {
        adAsyncConnect = 0x10,
        [TypeLibVar((short) 0x40)]
        adConnectUnspecified = -1
    }
}
