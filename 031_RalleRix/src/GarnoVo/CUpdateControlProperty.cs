/*
 * Empty COM interface combining _CUpdateControlProperty, _IXMLSerializable and _IAction, so one
 * reference reaches the component's own, serialization and action members.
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
    /// CoClass lets C# code write new CUpdateControlProperty() to create a
    /// CUpdateControlPropertyClass object.
    /// </summary>
    [CoClass(typeof(CUpdateControlPropertyClass))]
    [Guid("76378821-C762-5E32-AC40-7D9FFB25DC44")]
    [ComImport]
    public interface CUpdateControlProperty : _CUpdateControlProperty, _IXMLSerializable, _IAction
    {
    }
}
