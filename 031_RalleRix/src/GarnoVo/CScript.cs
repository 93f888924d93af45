/*
 * COM interface inheriting eight interfaces, several of which declare Evaluate or ShowEditor with
 * differing signatures, which CScriptClass resolves with overloads and explicit implementations.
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
    [CoClass(typeof(CScriptClass))]
    [Guid("7836073F-01A8-4F2A-A988-8A14B0E3134E")]
    [ComImport]
    public interface CScript : _CScript, _IActionGlobalEvent, _IExpression, _IExpressionCondition, _IAction, _ICondition, _IXMLSerializable, _IContext
    {
    }
}
