/*
 * Defines bit flags for item attributes. With Flags, values combine with OR, so SFGAO_CANCOPY |
 * SFGAO_CANMOVE equals 3.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [Flags]
    public enum ESFGAO
    {
        SFGAO_CANCOPY = 1,
        SFGAO_CANMOVE = 2,
        SFGAO_CANLINK = 4,
        SFGAO_CANRENAME = 16,
        SFGAO_CANDELETE = 32,
        SFGAO_HASPROPSHEET = 64,
        SFGAO_DROPTARGET = 256,
        SFGAO_LINK = 65536,
        SFGAO_SHARE = 131072,
        SFGAO_READONLY = 262144,
        SFGAO_HIDDEN = 524288,
        SFGAO_FILESYSTEM = 1073741824,
        /// <summary>
        /// The value -2147483648 is the int sign bit, 0x80000000, so any mask that includes this
        /// flag reads as a negative number.
        /// </summary>
        SFGAO_HASSUBFOLDER = -2147483648,
        SFGAO_FOLDER = 536870912,
        SFGAO_FILESYSANCESTOR = 268435456,
        SFGAO_REMOVABLE = 33554432,
        SFGAO_COMPRESSED = 67108864,
        SFGAO_BROWSABLE = 134217728,
    }
}
