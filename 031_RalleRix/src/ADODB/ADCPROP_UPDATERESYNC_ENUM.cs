/*
 * Resync flags in which adResyncAll is 15, equal to 1|2|4|8, combining the other four nonzero
 * members.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000553-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_UPDATERESYNC_ENUM
    {
        adResyncAll = 15,
        adResyncAutoIncrement = 1,
        adResyncConflicts = 2,
        adResyncInserts = 8,
        adResyncNone = 0,
        adResyncUpdates = 4
    }
}
