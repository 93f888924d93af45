/*
 * Enumerable COM interface over _CCustomDefaultPerms; its CoClass attribute makes new
 * CCustomDefaultPerms() create a CCustomDefaultPermsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CCustomDefaultPermsClass))]
    [Guid("FE42FB95-B04B-4495-8579-09FC1D96F18F")]
    [ComImport]
    public interface CCustomDefaultPerms : _CCustomDefaultPerms, IEnumerable
    {
    }
}
