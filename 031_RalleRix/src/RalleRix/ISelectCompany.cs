/*
 * Lets new ISelectCompany() create ISelectCompanyClass; every member comes from _ISelectCompany.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISelectCompanyClass))]
    [Guid("887D88D1-4F09-43B8-AA34-6DFA084596DF")]
    [ComImport]
    public interface ISelectCompany : _ISelectCompany
    {
    }
}
