/*
 * COM interface whose members come from _CSendMessenger, _IXMLSerializable, _IAction and
 * _IContext; new CSendMessenger() creates a CSendMessengerClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;
using EvmeVio;

namespace GarnoVo
{
    [CoClass(typeof(CSendMessengerClass))]
    [Guid("6133DE03-38F8-44C6-9FCA-4C1D460E6B34")]
    [ComImport]
    public interface CSendMessenger : _CSendMessenger, _IXMLSerializable, _IAction, _IContext
    {
    }
}
