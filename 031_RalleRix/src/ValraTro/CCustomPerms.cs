/*
 * Writing new CCustomPerms() creates a CCustomPermsClass and returns it through this interface,
 * which adds nothing to _CCustomPerms.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCustomPermsClass))]
    [Guid("75D64C67-4EB7-403F-B985-BACA0CCE87A3")]
    [ComImport]
    public interface CCustomPerms : _CCustomPerms
    {
    }
}
