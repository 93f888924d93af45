/*
 * COM interface for CSyncImportClass that inherits _CSyncImport, _IContext, _IProperties,
 * _IXMLSerializable and _IAction and declares no members of its own.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Collections;
using System.Windows.Forms;
using RalleRix;
using BelraRen;
using MSXML2;
using LormeVio;
using EvmeVio;

namespace GarnoVo
{
    /// <summary>
    /// The Guid must equal the component's interface ID, or casting a COM object to this interface
    /// throws InvalidCastException.
    /// </summary>
    [CoClass(typeof(CSyncImportClass))]
    [Guid("4B0422E7-00D6-5B59-AAD7-23307E8CAC47")]
    [ComImport]
    public interface CSyncImport : _CSyncImport, _IContext, _IProperties, _IXMLSerializable, _IAction
    {
    }
}
