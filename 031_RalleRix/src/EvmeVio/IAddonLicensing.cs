/*
 * new IAddonLicensing() creates an IAddonLicensingClass, exposing the members of _IAddonLicensing.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IAddonLicensingClass))]
    [Guid("AFC539B1-8958-46F1-A3D6-C4241EB9C38D")]
    [ComImport]
    public interface IAddonLicensing : _IAddonLicensing
    {
    }
}
