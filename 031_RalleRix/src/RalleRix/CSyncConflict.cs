/*
 * COM interface over _CSyncConflict; new CSyncConflict() creates a CSyncConflictClass through the
 * CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CSyncConflictClass))]
    [Guid("399FE946-AF9F-4C76-AAE0-6D65C11ADEBC")]
    [ComImport]
    public interface CSyncConflict : _CSyncConflict
    {
    }
}
