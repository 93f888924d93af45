/*
 * Parameterless handler shape for the Change event of IRichEditEvents_Event.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IRichEditEvents_ChangeEventHandler();
}
