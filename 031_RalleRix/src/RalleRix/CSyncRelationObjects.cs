/*
 * COM interface over _CSyncRelationObjects; the CoClass attribute makes new CSyncRelationObjects()
 * create a CSyncRelationObjectsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using VBA;

namespace RalleRix
{
    [CoClass(typeof(CSyncRelationObjectsClass))]
    [Guid("D4C46DCC-A9CD-4F4A-A4F1-97C77F051261")]
    [ComImport]
    public interface CSyncRelationObjects : _CSyncRelationObjects
    {
    }
}
