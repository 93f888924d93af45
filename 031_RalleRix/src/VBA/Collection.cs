/*
 * CoClass-backed interface: `new Collection()` creates a CollectionClass, and restating
 * IEnumerable lets foreach work on it directly.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Reflection;

namespace VBA
{
    [CoClass(typeof(CollectionClass))]
    [Guid("F96C49BD-B92C-591E-AC67-EBE1A1EA12C3")]
    [ComImport]
    public interface Collection : _Collection, IEnumerable
    {
    }
}
