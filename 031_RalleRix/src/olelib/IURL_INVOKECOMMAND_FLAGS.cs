/*
 * Combinable bit flags 1, 2 and 4, so every mix is a value from 0 to 7.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [Flags]
    public enum IURL_INVOKECOMMAND_FLAGS
    {
        IURL_INVOKECOMMAND_FL_ALLOW_UI = 1,
        IURL_INVOKECOMMAND_FL_USE_DEFAULT_VERB = 2,
        IURL_INVOKECOMMAND_FL_DDEWAIT = 4,
    }
}
