/*
 * Two recalculation modes: adRecalcUpFront is 0 and adRecalcAlways is 1.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000554-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_AUTORECALC_ENUM
    {
        adRecalcAlways = 1,
        adRecalcUpFront = 0
    }
}
