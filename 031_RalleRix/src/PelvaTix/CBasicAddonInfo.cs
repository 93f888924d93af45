/*
 * Lets new CBasicAddonInfo() create CBasicAddonInfoClass; the Guid repeats _CBasicAddonInfo's, so
 * both names refer to one COM interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CBasicAddonInfoClass))]
    [Guid("D5162E39-374F-5534-A7D7-B2DADA49997D")]
    [ComImport]
    public interface CBasicAddonInfo : _CBasicAddonInfo, _IXMLSerializable, _IBasicAddonInfo
    {
    }
}
