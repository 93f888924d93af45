/*
 * new ICancellableAction() creates an ICancellableActionClass; all callable members come from
 * _ICancellableAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(ICancellableActionClass))]
    [Guid("B7290C27-6035-4476-A6A5-FD38A24DF515")]
    [ComImport]
    public interface ICancellableAction : _ICancellableAction
    {
    }
}
