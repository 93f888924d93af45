/*
 * new IPermission() creates an IPermissionClass exposing the _IPermission members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IPermissionClass))]
    [Guid("009D9DBC-D87A-4D81-B5F2-D1AEF9AFD0B2")]
    [ComImport]
    public interface IPermission : global::EvmeVio._IPermission
    {
    }
}
