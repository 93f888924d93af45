/*
 * Makes new CCompany() create a CCompanyClass, with _CCompany's members plus XML serialization
 * from LormeVio._IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCompanyClass))]
    [Guid("17162512-FCB8-446C-ADD1-7502B13D4D32")]
    [ComImport]
    public interface CCompany : _CCompany, LormeVio._IXMLSerializable
    {
    }
}
