/*
 * Storage mode values combined with |, though several of them are not single bits.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [Flags]
    public enum STGM
    {
        /// <summary>
        /// READ, FAILIFTHERE and DIRECT are all 0, so HasFlag is true for them on any value.
        /// </summary>
        STGM_READ = 0,
        STGM_WRITE = 1,
        STGM_READWRITE = 2,
        STGM_SHARE_DENY_NONE = 64,
        /// <summary>
        /// 48 is 32 | 16, so DENY_READ contains both the DENY_WRITE and the EXCLUSIVE bits.
        /// </summary>
        STGM_SHARE_DENY_READ = 48,
        STGM_SHARE_DENY_WRITE = 32,
        STGM_SHARE_EXCLUSIVE = 16,
        STGM_PRIORITY = 262144,
        STGM_CREATE = 4096,
        STGM_CONVERT = 131072,
        STGM_FAILIFTHERE = 0,
        STGM_DIRECT = 0,
        STGM_TRANSACTED = 65536,
        STGM_NOSCRATCH = 1048576,
        STGM_NOSNAPSHOT = 2097152,
        STGM_SIMPLE = 134217728,
        STGM_DIRECT_SWMR = 4194304,
        STGM_DELETEONRELEASE = 67108864,
    }
}
