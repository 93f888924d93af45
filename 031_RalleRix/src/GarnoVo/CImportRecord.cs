/*
 * Empty COM interface uniting _CImportRecord with _IXMLSerializable and _IAction; CoClass ties new
 * CImportRecord() to CImportRecordClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CImportRecordClass))]
    [Guid("F567CAAE-9E1E-5710-B0D0-1FAEC4BC5768")]
    [ComImport]
    public interface CImportRecord : _CImportRecord, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
