/*
 * Declares a single format-change value, rtfSelChange, which equals zero.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    public enum FormatChangeConstants
    {
        rtfSelChange = 0,
    }
}
