/*
 * Lets new CAddonId() create CAddonIdClass; the Guid repeats _CAddonId's, so both names refer to
 * one COM interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonIdClass))]
    [Guid("B5196FBC-473F-5EAB-9FB0-B8C824DCC8F4")]
    [ComImport]
    public interface CAddonId : _CAddonId, _IXMLSerializable, _IAddonId
    {
    }
}
