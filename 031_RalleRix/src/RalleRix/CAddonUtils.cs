/*
 * Declares the CAddonUtils COM interface over _CAddonUtils; because of CoClass, new CAddonUtils()
 * creates a CAddonUtilsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CAddonUtilsClass))]
    [Guid("4EF22265-7982-4A28-A2E7-55802EC66922")]
    [ComImport]
    public interface CAddonUtils : _CAddonUtils
    {
    }
}
