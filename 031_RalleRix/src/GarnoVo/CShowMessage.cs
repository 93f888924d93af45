/*
 * COM interface uniting _CShowMessage, _IXMLSerializable and _IAction; new CShowMessage()
 * instantiates the CShowMessageClass coclass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CShowMessageClass))]
    [Guid("18DF5BB9-76CD-587C-9499-C092130B1870")]
    [ComImport]
    public interface CShowMessage : _CShowMessage, _IXMLSerializable, _IAction
    {
    }
}
