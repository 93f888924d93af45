/*
 * Declares the COM-imported CExtendedCtrlProp interface over _CExtendedCtrlProp and XML
 * serialization; its CoClass attribute makes `new` create CExtendedCtrlPropClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CExtendedCtrlPropClass))]
    [Guid("9A1CB8AF-8885-40F6-BF0E-2FE8A316AA7B")]
    [ComImport]
    public interface CExtendedCtrlProp : _CExtendedCtrlProp, LormeVio._IXMLSerializable
    {
    }
}
