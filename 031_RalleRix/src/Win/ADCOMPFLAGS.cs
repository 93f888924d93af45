/*
 * Component element flags, each one bit, from 1 to 0x800.
 */
namespace Win
{
    public enum ADCOMPFLAGS
    {
        /// <summary>
        /// 0xfff is the OR of all twelve single-bit members, so it selects every element.
        /// </summary>
        COMP_ELEM_ALL = 0xfff,
        COMP_ELEM_CHECKED = 2,
        COMP_ELEM_DIRTY = 4,
        COMP_ELEM_FRIENDLYNAME = 0x400,
        COMP_ELEM_NOSCROLL = 8,
        COMP_ELEM_POS_LEFT = 0x10,
        COMP_ELEM_POS_TOP = 0x20,
        COMP_ELEM_POS_ZINDEX = 0x100,
        COMP_ELEM_SIZE_HEIGHT = 0x80,
        COMP_ELEM_SIZE_WIDTH = 0x40,
        COMP_ELEM_SOURCE = 0x200,
        COMP_ELEM_SUBSCRIBEDURL = 0x800,
        COMP_ELEM_TYPE = 1
    }
}
