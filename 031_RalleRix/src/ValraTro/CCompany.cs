/*
 * Writing new CCompany() creates a CCompanyClass and returns it through this interface, which only
 * inherits _CCompany.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CCompanyClass))]
    [Guid("2FD0CC28-F69B-4988-8CEC-467FCBDC8BF8")]
    [ComImport]
    public interface CCompany : _CCompany
    {
    }
}
