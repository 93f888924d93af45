/*
 * Names _IDetail as a COM interface, and new IDetail() creates an IDetailClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(IDetailClass))]
    [Guid("EEBD9E5B-C757-4FAC-8FB4-16D4C80A8D42")]
    [ComImport]
    public interface IDetail : _IDetail
    {
    }
}
