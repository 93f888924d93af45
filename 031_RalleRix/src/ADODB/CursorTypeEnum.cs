/*
 * Cursor kinds, with -1 for unspecified and 0 through 3 for the concrete types.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum CursorTypeEnum
    {
        adOpenUnspecified = -1,
        adOpenForwardOnly = 0,
        adOpenKeyset = 1,
        adOpenDynamic = 2,
        adOpenStatic = 3,
    }
}
