/*
 * Declares the COM-imported IControlCreator interface over _IControlCreator; its CoClass attribute
 * makes `new IControlCreator()` create IControlCreatorClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IControlCreatorClass))]
    [Guid("3DAF10B6-EF66-46B0-986E-A8D2473E20C4")]
    [ComImport]
    public interface IControlCreator : _IControlCreator
    {
    }
}
