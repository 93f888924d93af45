/*
 * Lets new IExtendedProgress() create IExtendedProgressClass, with every member inherited from
 * _IExtendedProgress.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IExtendedProgressClass))]
    [Guid("AE0A96A9-1181-429D-9CFD-31EB30781AEA")]
    [ComImport]
    public interface IExtendedProgress : _IExtendedProgress
    {
    }
}
