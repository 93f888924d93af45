/*
 * Declares the COM-imported CARControlWrapper interface. It combines the class interface with
 * control-wrapper, security, event-list, event-source, data-bound and drag-handler interfaces, and
 * its CoClass makes `new` create CARControlWrapperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Microsoft.CSharp;

namespace BelraRen
{
    [CoClass(typeof(CARControlWrapperClass))]
    [Guid("BC83D1A2-E8D4-4ED1-9454-B69B01AF54EE")]
    [ComImport]
    public interface CARControlWrapper : _CARControlWrapper, _IControlWrapper, EvmeVio._ISecurity, VelviDex._IEventList, VelviDex._IEventSource, VelviDex._IDataBound, _IDragHandler
    {
    }
}
