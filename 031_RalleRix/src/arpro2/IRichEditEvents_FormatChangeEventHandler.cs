/*
 * Delegate for a COM event that carries one FormatChangeConstants value; it is hidden from COM.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IRichEditEvents_FormatChangeEventHandler(arpro2.FormatChangeConstants param0);
}
