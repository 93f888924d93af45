/*
 * COM interface joining _CDataObject with _IXMLSerializable; the CoClass attribute makes new
 * CDataObject() create a CDataObjectClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;

namespace RalleRix
{
    [CoClass(typeof(CDataObjectClass))]
    [Guid("A8892FEE-88AD-5727-92A9-7C51450637DF")]
    [ComImport]
    public interface CDataObject : _CDataObject, _IXMLSerializable
    {
    }
}
