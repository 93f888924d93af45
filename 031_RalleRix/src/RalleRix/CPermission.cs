/*
 * COM interface joining _CPermission with EvmeVio._IPermission and XML serialization; because of
 * the CoClass attribute, new CPermission() creates a CPermissionClass that callers can hold
 * through any of these three interfaces.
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
    [CoClass(typeof(CPermissionClass))]
    [Guid("D613071E-7A06-5E2A-9CEF-2F6FEABC0E56")]
    [ComImport]
    public interface CPermission : _CPermission, EvmeVio._IPermission, LormeVio._IXMLSerializable
    {
    }
}
