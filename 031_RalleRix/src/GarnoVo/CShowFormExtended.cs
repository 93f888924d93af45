/*
 * Empty COM interface over _CShowFormExtended, XML serialization and _IAction; CoClass maps new
 * CShowFormExtended() to CShowFormExtendedClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CShowFormExtendedClass))]
    [Guid("1C0DFC76-5C43-5A15-AD67-5CD358B10FDC")]
    [ComImport]
    public interface CShowFormExtended : _CShowFormExtended, _IXMLSerializable, _IAction
    {
    }
}
