/*
 * Declares the COM-imported CReport interface, combining report, subclass, form, XML-serialization
 * and designer-object interfaces; its CoClass attribute makes `new` create CReportClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CReportClass))]
    [Guid("A2C0D1D4-FB35-44DE-92C9-F3386CC9E1E0")]
    [ComImport]
    public interface CReport : BelraRen._CReport, PelbeVan._ISubclass, RalleRix._IForm, LormeVio._IXMLSerializable, BelraRen._IDesignerObject
    {
    }
}
