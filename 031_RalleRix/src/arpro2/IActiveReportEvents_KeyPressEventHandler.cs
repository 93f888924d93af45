/*
 * The handler receives a single Int16 by ref and may overwrite it.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComVisible(false)]
    public delegate void IActiveReportEvents_KeyPressEventHandler(ref Int16 param0);
}
