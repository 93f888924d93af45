/*
 * Joins _CEditHelper and PelbeVan._ISubclass into one COM interface. Writing new CEditHelper()
 * creates a CEditHelperClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(CEditHelperClass))]
    [Guid("D376B495-48B0-46E8-B24D-E4A68DBCBE7F")]
    [ComImport]
    public interface CEditHelper : _CEditHelper, PelbeVan._ISubclass
    {
    }
}
