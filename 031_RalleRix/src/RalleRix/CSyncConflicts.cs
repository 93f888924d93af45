/*
 * COM interface over _CSyncConflicts; new CSyncConflicts() creates a CSyncConflictsClass through
 * the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CSyncConflictsClass))]
    [Guid("2B2575F1-D52D-475F-B939-4DFF7B37FC1F")]
    [ComImport]
    public interface CSyncConflicts : _CSyncConflicts
    {
    }
}
