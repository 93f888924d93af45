/*
 * COM interface over _CSyncRelation with no members of its own; new CSyncRelation() creates a
 * CSyncRelationClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;

namespace RalleRix
{
    [CoClass(typeof(CSyncRelationClass))]
    [Guid("2334E316-4EDC-4E4C-AB8B-5A8A064FC4B7")]
    [ComImport]
    public interface CSyncRelation : _CSyncRelation
    {
    }
}
