/*
 * Empty COM interface over _CSearchRecords, _IXMLSerializable and _IAction; new CSearchRecords()
 * creates CSearchRecordsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CSearchRecordsClass))]
    [Guid("DCCD56C8-D59C-5947-8A67-16EAE69E81D0")]
    [ComImport]
    public interface CSearchRecords : _CSearchRecords, _IXMLSerializable, _IAction
    {
    }
}
