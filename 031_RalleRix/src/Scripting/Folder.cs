/*
 * Dual COM interface that only inherits IFolder; with no CoClass it cannot be created with new.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Scripting
{
    [ComImport, Guid("C7C3F5A0-88A3-11D0-ABCB-00A0C90FFFC0"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface Folder : IFolder
    {
    }
}
