/*
 * Empty COM interface over _CRemoveRow, _IXMLSerializable and _IAction; the CoClass attribute ties
 * new CRemoveRow() to CRemoveRowClass.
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
    [CoClass(typeof(CRemoveRowClass))]
    [Guid("435522BC-4FB6-5B7A-8CE7-0C5CF73F5B98")]
    [ComImport]
    public interface CRemoveRow : _CRemoveRow, _IXMLSerializable, _IAction
    {
    }
}
