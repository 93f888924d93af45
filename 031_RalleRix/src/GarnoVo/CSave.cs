/*
 * Joins _CSave with _IXMLSerializable, _IAction and _IContext into one COM interface; new CSave()
 * instantiates CSaveClass.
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
    [CoClass(typeof(CSaveClass))]
    [Guid("F1E96C86-FEF1-5964-A6F4-AD8AF4D1E3D8")]
    [ComImport]
    public interface CSave : _CSave, _IXMLSerializable, _IAction, _IContext
    {
    }
}
