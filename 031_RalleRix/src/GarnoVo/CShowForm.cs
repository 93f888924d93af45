/*
 * COM interface for CShowFormClass; it declares nothing and inherits _CShowForm, _IXMLSerializable
 * and _IAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CShowFormClass))]
    [Guid("6AEE8E22-0304-54F6-AE6E-C2129697C0AB")]
    [ComImport]
    public interface CShowForm : _CShowForm, _IXMLSerializable, _IAction
    {
    }
}
