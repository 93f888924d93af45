/*
 * Writing new CSendEmail() creates a CSendEmailClass and returns it through this interface, which
 * adds nothing to _CSendEmail.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSendEmailClass))]
    [Guid("70BAF8A6-95E7-47D3-8D2F-85D6E7D7A14C")]
    [ComImport]
    public interface CSendEmail : _CSendEmail
    {
    }
}
