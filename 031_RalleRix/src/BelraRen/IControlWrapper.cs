/*
 * Declares the COM-imported IControlWrapper interface over _IControlWrapper; its CoClass attribute
 * makes `new IControlWrapper()` create IControlWrapperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IControlWrapperClass))]
    [Guid("FF19786E-1371-41F4-900D-243D037CC5E4")]
    [ComImport]
    public interface IControlWrapper : _IControlWrapper
    {
    }
}
