/*
 * Declares the COM-imported CAddon interface, combining _CAddon with property, add-on and
 * XML-serialization interfaces so that one reference exposes all of them.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Microsoft.CSharp;

namespace BelraRen
{
    [CoClass(typeof(CAddonClass))]
    [Guid("8AA5D0FB-D32F-51F3-8400-DE9206FBD9D3")]
    [ComImport]
    public interface CAddon : _CAddon, EvmeVio._IProperties, EvmeVio._IAddon, LormeVio._IXMLSerializable
    {
    }
}
