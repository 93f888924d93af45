/*
 * Writing new CAddrFmtHelper() creates a CAddrFmtHelperClass and returns it as this interface;
 * every member comes from _CAddrFmtHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CAddrFmtHelperClass))]
    [Guid("3ABC9CBC-C169-4418-BB29-9E069D4A6B9E")]
    [ComImport]
    public interface CAddrFmtHelper : _CAddrFmtHelper
    {
    }
}
