/*
 * new CSecurity() creates a CSecurityClass; it declares nothing beyond _CSecurity.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CSecurityClass))]
    [Guid("7B0013C7-D481-4FB3-8A92-219B8ABAB58B")]
    [ComImport]
    public interface CSecurity : _CSecurity
    {
    }
}
