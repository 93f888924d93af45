/*
 * Dual COM interface without members, imported by GUID; WebWizardHost inherits it and links to its
 * coclass.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("0E6B3F66-98D1-48C0-A222-FBDE74E2FBC5"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IWebWizardExtension
    {
    }
}
