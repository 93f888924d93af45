/*
 * Makes new CClipboard() create a CClipboardClass and exposes only the members of _CClipboard.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CClipboardClass))]
    [Guid("334EE4BF-D961-4A2A-95AD-0851FB805CD2")]
    [ComImport]
    public interface CClipboard : _CClipboard
    {
    }
}
