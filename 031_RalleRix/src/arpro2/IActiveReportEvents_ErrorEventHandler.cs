/*
 * Handler shape that takes the same seven parameters as IActiveReportEvents.Error, in the same
 * order.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IActiveReportEvents_ErrorEventHandler(Int16 param0,ReturnString param1,int param2,string param3,string param4,int param5,ReturnBool param6);
}
