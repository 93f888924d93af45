/*
 * Joins _CSendEmail, XML serialization, _IAction and EvmeVio's _IContext; new CSendEmail() creates
 * CSendEmailClass through the CoClass attribute.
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
    [CoClass(typeof(CSendEmailClass))]
    [Guid("4943D7FA-B80D-4684-A9A5-DE4FBF327AD8")]
    [ComImport]
    public interface CSendEmail : _CSendEmail, _IXMLSerializable, _IAction, _IContext
    {
    }
}
