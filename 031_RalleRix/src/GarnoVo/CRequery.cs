/*
 * COM interface for CRequeryClass whose members all come from _CRequery, _IXMLSerializable and
 * _IAction; it adds none.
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
    [CoClass(typeof(CRequeryClass))]
    [Guid("FBAF65DF-436F-5031-98FF-06F75FF3C417")]
    [ComImport]
    public interface CRequery : _CRequery, _IXMLSerializable, _IAction
    {
    }
}
