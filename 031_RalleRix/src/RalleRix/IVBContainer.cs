/*
 * Lets new IVBContainer() create IVBContainerClass; every callable member is inherited from
 * _IVBContainer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(IVBContainerClass))]
    [Guid("CD21D71D-A510-42DD-94E2-82CE15AD9532")]
    [ComImport]
    public interface IVBContainer : _IVBContainer
    {
    }
}
