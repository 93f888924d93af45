/*
 * new IPermissions() creates an IPermissionsClass; its IEnumerable base makes it usable in
 * foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IPermissionsClass))]
    [Guid("4FB18FB7-CFE8-4CAE-B874-37E7CA443051")]
    [ComImport]
    public interface IPermissions : global::EvmeVio._IPermissions, global::System.Collections.IEnumerable
    {
    }
}
