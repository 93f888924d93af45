/*
 * Enumerable COM interface over _CUsers; the CoClass attribute makes new CUsers() create a
 * CUsersClass for foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CUsersClass))]
    [Guid("6618EC73-3A84-40F2-9C95-1B336036F456")]
    [ComImport]
    public interface CUsers : _CUsers, IEnumerable
    {
    }
}
