/*
 * Lets new IRecordsetInfo() create IRecordsetInfoClass; every member comes from _IRecordsetInfo.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IRecordsetInfoClass))]
    [Guid("9ABFAA6A-813B-4C09-808D-E4B016CA8DC3")]
    [ComImport]
    public interface IRecordsetInfo : _IRecordsetInfo
    {
    }
}
