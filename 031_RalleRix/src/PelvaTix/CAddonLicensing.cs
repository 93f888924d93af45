/*
 * Lets new CAddonLicensing() create CAddonLicensingClass and reach its licensing, XML
 * serialization and _IAddonLicensing members through one type.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonLicensingClass))]
    [Guid("F5B73151-160D-4F05-B6D7-9F2D30E8573D")]
    [ComImport]
    public interface CAddonLicensing : _CAddonLicensing, _IXMLSerializable, _IAddonLicensing
    {
    }
}
