/*
 * COM interface joining _CExtensionModule with LormeVio._IXMLSerializable; because of the CoClass
 * attribute, new CExtensionModule() creates a CExtensionModuleClass. It declares no members, so
 * every call goes through an inherited interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace RalleRix
{
    [CoClass(typeof(CExtensionModuleClass))]
    [Guid("7A6699C3-ADA3-4022-ACEC-B26EDF253D65")]
    [ComImport]
    public interface CExtensionModule : _CExtensionModule, LormeVio._IXMLSerializable
    {
    }
}
