/*
 * Declares a COM interface of four read-write strings and two get-only strings; IAddonDeveloper
 * combines it with LormeVio.IXMLSerializable and has no CoClass, so new cannot create it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [Guid("5E0C7B1E-0B8A-4E57-9B57-2B7E6C0D4A11")]
    [ComImport]
    [TypeLibType(4304)]
    public interface _IAddonDeveloper
    {
        string DevCode { get; set; }
        string DevPrefix { get; set; }
        string Author { get; set; }
        string Website { get; set; }
        string EncryptedDevCode { get; }
        string EncryptedDevPrefix { get; }
    }

    [Guid("5E0C7B1E-0B8A-4E57-9B57-2B7E6C0D4A11")]
    [ComImport]
    public interface IAddonDeveloper : _IAddonDeveloper, LormeVio.IXMLSerializable
    {
    }
}
