/*
 * Unlike the action interfaces, this one lacks _IAction: only _CRecordMember plus XML
 * serialization, created as CRecordMemberClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CRecordMemberClass))]
    [Guid("A58B0C0B-8D49-5F57-BC07-4FA644344F02")]
    [ComImport]
    public interface CRecordMember : _CRecordMember, LormeVio._IXMLSerializable
    {
    }
}
