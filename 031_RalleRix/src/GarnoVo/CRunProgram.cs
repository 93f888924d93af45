/*
 * Besides serialization and _IAction, this COM interface inherits _IContext; new CRunProgram()
 * creates a CRunProgramClass object through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using BelraRen;
using RalleRix;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace GarnoVo
{
    [CoClass(typeof(CRunProgramClass))]
    [Guid("9559A73E-633C-5702-A36A-566068FDB5C2")]
    [ComImport]
    public interface CRunProgram : _CRunProgram, _IXMLSerializable, _IAction, _IContext
    {
    }
}
