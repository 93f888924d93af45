/*
 * COM collection interface for CRecordMembersClass that adds IEnumerable to _CRecordMembers and
 * XML serialization, so C# foreach can walk it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;

namespace GarnoVo
{
    [CoClass(typeof(CRecordMembersClass))]
    [Guid("196A179A-E177-4125-A44D-BD2ADAFC9DB3")]
    [ComImport]
    public interface CRecordMembers : _CRecordMembers, LormeVio._IXMLSerializable, IEnumerable
    {
    }
}
