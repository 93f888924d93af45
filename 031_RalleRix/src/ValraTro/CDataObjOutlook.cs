/*
 * Writing new CDataObjOutlook() creates a CDataObjOutlookClass that exposes both _CDataObjOutlook
 * and the XML serialization interface LormeVio._IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CDataObjOutlookClass))]
    [Guid("7A683361-28B6-470B-8629-F3158F6948FF")]
    [ComImport]
    public interface CDataObjOutlook : _CDataObjOutlook, LormeVio._IXMLSerializable
    {
    }
}
