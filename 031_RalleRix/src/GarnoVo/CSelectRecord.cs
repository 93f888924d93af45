/*
 * COM interface for CSelectRecordClass, inheriting _CSelectRecord, _IXMLSerializable and _IAction
 * and declaring no members itself.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CSelectRecordClass))]
    [Guid("5E0658B3-7BBD-55A4-A796-907328555C20")]
    [ComImport]
    public interface CSelectRecord : _CSelectRecord, _IXMLSerializable, _IAction
    {
    }
}
