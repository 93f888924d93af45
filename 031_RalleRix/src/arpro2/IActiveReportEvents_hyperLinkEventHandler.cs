/*
 * The handler receives an Int16 by value and a string by ref, which it may replace.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IActiveReportEvents_hyperLinkEventHandler(Int16 param0,ref string param1);
}
