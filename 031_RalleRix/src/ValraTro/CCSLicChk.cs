/*
 * Writing new CCSLicChk() creates a CCSLicChkClass and returns it through this interface, which
 * only inherits _CCSLicChk.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CCSLicChkClass))]
    [Guid("37FFEE59-0B39-4082-BC47-C64E7ABE1B8A")]
    [ComImport]
    public interface CCSLicChk : _CCSLicChk
    {
    }
}
