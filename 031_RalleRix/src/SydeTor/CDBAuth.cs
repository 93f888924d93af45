/*
 * CoClass-backed interface: `new CDBAuth()` creates a CDBAuthClass exposing _CDBAuth.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    [CoClass(typeof(CDBAuthClass))]
    [Guid("5192F8E7-D9D3-4D75-9BC2-32D8F7E391A5")]
    [ComImport]
    public interface CDBAuth : _CDBAuth
    {
    }
}
