/*
 * Lets new IFormFactory() create IFormFactoryClass; every member is inherited from _IFormFactory.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IFormFactoryClass))]
    [Guid("DD02B5A6-9ADA-4008-B5C0-4E7455A05A8E")]
    [ComImport]
    public interface IFormFactory : _IFormFactory
    {
    }
}
