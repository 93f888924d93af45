/*
 * CoClass-backed COM interface: `new CProductInfo()` creates a CProductInfoClass exposing
 * _CProductInfo.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CProductInfoClass))]
    [Guid("6CD0907E-B434-49A5-973A-20F8B28E6E59")]
    [ComImport]
    public interface CProductInfo : _CProductInfo
    {
    }
}
