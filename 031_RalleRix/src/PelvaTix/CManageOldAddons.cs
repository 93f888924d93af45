/*
 * Lets C# write new CManageOldAddons() to create CManageOldAddonsClass, reaching it only through
 * the _CManageOldAddons members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CManageOldAddonsClass))]
    [Guid("D778E654-6471-49CF-9C08-2246EF0EED98")]
    [ComImport]
    public interface CManageOldAddons : _CManageOldAddons
    {
    }
}
