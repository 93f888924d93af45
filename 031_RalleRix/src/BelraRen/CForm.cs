/*
 * Declares the COM-imported CForm interface, combining form, event, XML-serialization, subclass
 * and designer-object interfaces; its CoClass attribute makes `new` create CFormClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CFormClass))]
    [Guid("D53DFFBE-1918-415A-93E5-B7F30D80C6FC")]
    [ComImport]
    public interface CForm : _CForm, __CForm_Event, LormeVio._IXMLSerializable, PelbeVan._ISubclass, _IDesignerObject, RalleRix._IForm
    {
    }
}
