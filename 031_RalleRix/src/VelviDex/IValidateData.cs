using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    /// <summary>
    /// Names _IValidateData under its own COM GUID, and new IValidateData() creates an
    /// IValidateDataClass object.
    /// </summary>
    [CoClass(typeof(IValidateDataClass))]
    [Guid("D4B06175-F010-445E-8B31-A5D91D0DEABE")]
    [ComImport]
    public interface IValidateData : _IValidateData
    {
    }
}
