/*
 * Handler shape that takes the same seven parameters as IRichEditEvents.Error, in the same order.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IRichEditEvents_ErrorEventHandler(short param0, arpro2.ReturnString param1, int param2, string param3, string param4, int param5, arpro2.ReturnBool param6);
}
