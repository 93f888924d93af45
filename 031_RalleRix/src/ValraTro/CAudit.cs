/*
 * Writing new CAudit() creates a CAuditClass and returns it through this interface, which only
 * inherits _CAudit.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CAuditClass))]
    [Guid("63824477-40CA-45C2-B8F6-008F8E5CF59D")]
    [ComImport]
    public interface CAudit : _CAudit
    {
    }
}
