/*
 * Collection interface for CRecordSectionsClass: _CRecordSections plus XML serialization, and
 * IEnumerable so C# code can iterate it with foreach.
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
    [CoClass(typeof(CRecordSectionsClass))]
    [Guid("9A9B1A1A-ABEC-41F5-8719-D8CAF8462CF8")]
    [ComImport]
    public interface CRecordSections : _CRecordSections, _IXMLSerializable, IEnumerable
    {
    }
}
