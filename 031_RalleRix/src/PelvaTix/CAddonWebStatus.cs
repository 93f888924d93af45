/*
 * Lets C# write new CAddonWebStatus() to create CAddonWebStatusClass, reaching it only through the
 * _CAddonWebStatus members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonWebStatusClass))]
    [Guid("9CA1D613-710F-445A-9B8F-A23919969F29")]
    [ComImport]
    public interface CAddonWebStatus : _CAddonWebStatus
    {
    }
}
