/*
 * Writing new CMatrixAssoc() creates a CMatrixAssocClass and returns it through this interface;
 * all of its members are inherited from _CMatrixAssoc.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CMatrixAssocClass))]
    [Guid("7814BAC7-E05A-48AD-B985-6D6E8A99FE05")]
    [ComImport]
    public interface CMatrixAssoc : _CMatrixAssoc
    {
    }
}
