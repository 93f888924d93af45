/*
 * COM interface for the CRecordRowsClass collection; it inherits _CRecordRows and
 * _IXMLSerializable, and IEnumerable makes it usable in foreach loops.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using BelraRen;
using RalleRix;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace GarnoVo
{
    [CoClass(typeof(CRecordRowsClass))]
    [Guid("BC965E9D-F06C-4FDB-83F9-0988F1763044")]
    [ComImport]
    public interface CRecordRows : _CRecordRows, _IXMLSerializable, IEnumerable
    {
    }
}
