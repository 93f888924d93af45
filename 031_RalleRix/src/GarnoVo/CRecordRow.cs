/*
 * Joins _CRecordRow and _IXMLSerializable without _IAction; new CRecordRow() creates
 * CRecordRowClass through the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CRecordRowClass))]
    [Guid("71F42949-57C7-5D04-86E3-C762257B7FC7")]
    [ComImport]
    public interface CRecordRow : _CRecordRow, LormeVio._IXMLSerializable
    {
    }
}
