/*
 * Event delegate of two shorts and two ints, kept out of COM.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IRichEditEvents_MouseMoveEventHandler(short param0, short param1, int param2, int param3);
}
