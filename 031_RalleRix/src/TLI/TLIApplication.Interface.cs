/*
 * CoClass-backed interface whose `new TLIApplication()` creates the global-qualified
 * TLIApplicationClass from another namespace.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace TLI
{
    [CoClass(typeof(global::Tordezo.Stubs.Framework.TLIApplicationClass))]
    [Guid("8B21775D-717D-11CE-AB5B-D41203C10000")]
    [ComImport]
    public interface TLIApplication : TLI._TLIApplication
    {
    }
}
