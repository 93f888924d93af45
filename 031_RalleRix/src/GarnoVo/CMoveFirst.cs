/*
 * COM interface for CMoveFirstClass; its members come from _CMoveFirst, _IXMLSerializable and
 * _IAction, and it declares none itself.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CMoveFirstClass))]
    [Guid("9C77478A-4EA0-5FB0-AA7D-FDAFB9AED145")]
    [ComImport]
    public interface CMoveFirst : _CMoveFirst, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
