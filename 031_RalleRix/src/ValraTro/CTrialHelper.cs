/*
 * Writing new CTrialHelper() creates a CTrialHelperClass and returns it through this interface;
 * all of its members are inherited from _CTrialHelper, and it declares none of its own.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;
using SyraLia;
using LormeVio;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CTrialHelperClass))]
    [Guid("CBB5C671-41AE-4F1E-AF51-2CAD8751F979")]
    [ComImport]
    public interface CTrialHelper : _CTrialHelper
    {
    }
}
