/*
 * Handler shape for MouseOver, which takes two ints and a string, all by value.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IActiveReportEvents_MouseOverEventHandler(int param0,int param1,string param2);
}
