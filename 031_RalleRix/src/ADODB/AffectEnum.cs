/*
 * Scope codes for operations that affect records, ranging from the current record (1) to all
 * chapters (4).
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000543-0000-0010-8000-00AA006D2EA4")]
    public enum AffectEnum
    {
        [TypeLibVar((short) 0x40)]
        adAffectAll = 3,
        adAffectAllChapters = 4,
        adAffectCurrent = 1,
        adAffectGroup = 2
    }
}
