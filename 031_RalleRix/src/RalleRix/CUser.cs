/*
 * COM interface joining _CUser with XML serialization; new CUser() creates a CUserClass through
 * CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CUserClass))]
    [Guid("F46420A1-D8E8-4677-B13B-02BB5E2947A1")]
    [ComImport]
    public interface CUser : _CUser, LormeVio._IXMLSerializable
    {
    }
}
