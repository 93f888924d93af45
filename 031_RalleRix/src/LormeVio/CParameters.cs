/*
 * Creatable, XML-serializable collection: new CParameters() yields a CParametersClass whose items
 * foreach returns as object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace LormeVio
{
    [CoClass(typeof(CParametersClass))]
    [Guid("84038A88-8CB5-413F-94A6-02D42160CB89")]
    [ComImport]
    public interface CParameters : _CParameters, _IXMLSerializable, IEnumerable
    {
    }
}
