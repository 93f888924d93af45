/*
 * new CUtils() creates a CUtilsClass; calls go through the _CUtils members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BrimeNia
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("1D47FFF5-D9EA-44BC-809E-74D80A069C2B")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
