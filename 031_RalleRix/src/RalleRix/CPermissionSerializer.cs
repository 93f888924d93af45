/*
 * COM interface joining _CPermissionSerializer with LormeVio._IXMLSerializable; the CoClass
 * attribute makes new CPermissionSerializer() create a CPermissionSerializerClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CPermissionSerializerClass))]
    [Guid("BD48A7E3-E357-5658-953B-3D28E8FBCE8A")]
    [ComImport]
    public interface CPermissionSerializer : _CPermissionSerializer, LormeVio._IXMLSerializable
    {
    }
}
