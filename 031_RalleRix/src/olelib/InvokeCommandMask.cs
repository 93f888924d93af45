/*
 * Bit flags listed out of numeric order, each still a single distinct bit, combined with |; for
 * example ICON 16 plus HOTKEY 32 gives 48.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [Flags]
    public enum InvokeCommandMask
    {
        CMIC_MASK_HOTKEY = 32,
        CMIC_MASK_ICON = 16,
        CMIC_MASK_FLAG_NO_UI = 1024,
        CMIC_MASK_UNICODE = 16384,
        CMIC_MASK_NO_CONSOLE = 32768,
        CMIC_MASK_ASYNCOK = 1048576,
        CMIC_MASK_NOZONECHECKS = 8388608,
        CMIC_MASK_SHIFT_DOWN = 268435456,
        CMIC_MASK_CONTROL_DOWN = 1073741824,
        CMIC_MASK_FLAG_LOG_USAGE = 67108864,
        CMIC_MASK_PTINVOKE = 536870912,
    }
}
