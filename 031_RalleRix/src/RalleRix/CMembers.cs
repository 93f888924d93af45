/*
 * COM interface joining _CMembers with XML serialization and _IMembers; new CMembers() creates a
 * CMembersClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CMembersClass))]
    [Guid("C3890ECE-EFCD-5D49-96DC-53BEE078A68C")]
    [ComImport]
    public interface CMembers : _CMembers, LormeVio._IXMLSerializable, EvmeVio._IMembers
    {
    }
}
