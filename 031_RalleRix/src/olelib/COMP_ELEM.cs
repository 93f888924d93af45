/*
 * Bit flags for combining with |, each member a distinct single bit from 1 to 16384.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [Flags]
    public enum COMP_ELEM
    {
        COMP_ELEM_TYPE = 1,
        COMP_ELEM_CHECKED = 2,
        COMP_ELEM_DIRTY = 4,
        COMP_ELEM_NOSCROLL = 8,
        COMP_ELEM_POS_LEFT = 16,
        COMP_ELEM_POS_TOP = 32,
        COMP_ELEM_SIZE_WIDTH = 64,
        COMP_ELEM_SIZE_HEIGHT = 128,
        COMP_ELEM_POS_ZINDEX = 256,
        COMP_ELEM_SOURCE = 512,
        COMP_ELEM_FRIENDLYNAME = 1024,
        COMP_ELEM_SUBSCRIBEDURL = 2048,
        COMP_ELEM_ORIGINAL_CSI = 4096,
        COMP_ELEM_RESTORED_CSI = 8192,
        COMP_ELEM_CURITEMSTATE = 16384,
        /// <summary>
        /// 32767 is 2^15 − 1, all fifteen bits above set together, so it includes every other
        /// member.
        /// </summary>
        COMP_ELEM_ALL = 32767,
    }
}
