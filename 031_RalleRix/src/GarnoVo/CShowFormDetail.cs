/*
 * Joins _CShowFormDetail with _IXMLSerializable and _IAction so one reference reaches all; new
 * CShowFormDetail() creates CShowFormDetailClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CShowFormDetailClass))]
    [Guid("F0511BA2-A0C1-54DB-840A-F767ACF918B2")]
    [ComImport]
    public interface CShowFormDetail : _CShowFormDetail, _IXMLSerializable, _IAction
    {
    }
}
