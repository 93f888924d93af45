/*
 * Flag values for a variable's attributes. All but the last are single bits, so they combine with
 * bitwise or.
 */
using System;
using System.Runtime.InteropServices;

namespace TLI
{
    [Flags]
    public enum VarFlags
    {
        VARFLAG_FREADONLY = 1,
        VARFLAG_FSOURCE = 2,
        VARFLAG_FBINDABLE = 4,
        VARFLAG_FREQUESTEDIT = 8,
        VARFLAG_FDISPLAYBIND = 16,
        VARFLAG_FDEFAULTBIND = 32,
        VARFLAG_FHIDDEN = 64,
        VARFLAG_FRESTRICTED = 128,
        VARFLAG_FDEFAULTCOLLELEM = 256,
        VARFLAG_FUIDEFAULT = 512,
        VARFLAG_FNONBROWSABLE = 1024,
        VARFLAG_FREPLACEABLE = 2048,
        VARFLAG_FIMMEDIATEBIND = 4096,
        /// <summary>
        /// 192 is FHIDDEN 64 plus FRESTRICTED 128, so this value sets both bits at once.
        /// </summary>
        VARFLAG_DEFAULTFILTER = 192,
    }
}
