/*
 * new CParameter() creates a CParameterClass that is also typed as _IXMLSerializable for XML save
 * and load.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CParameterClass))]
    [Guid("8F47F0B9-6C8F-4F96-B361-D2CFE869C80A")]
    [ComImport]
    public interface CParameter : _CParameter, _IXMLSerializable
    {
    }
}
