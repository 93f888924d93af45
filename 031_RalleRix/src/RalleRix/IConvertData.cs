/*
 * Lets new IConvertData() create IConvertDataClass; every callable member comes from
 * _IConvertData.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IConvertDataClass))]
    [Guid("EBA79C6B-5B6A-4F53-83C4-E613E25A2E40")]
    [ComImport]
    public interface IConvertData : _IConvertData
    {
    }
}
