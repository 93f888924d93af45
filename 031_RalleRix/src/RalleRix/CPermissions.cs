/*
 * COM interface joining _CPermissions with EvmeVio._IPermissions and LormeVio._IXMLSerializable;
 * because of the CoClass attribute, new CPermissions() creates a CPermissionsClass that callers
 * can use through any of these three interfaces.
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
    [CoClass(typeof(CPermissionsClass))]
    [Guid("4F8B5674-8FD4-562A-837C-38242101E786")]
    [ComImport]
    public interface CPermissions : _CPermissions, EvmeVio._IPermissions, LormeVio._IXMLSerializable
    {
    }
}
