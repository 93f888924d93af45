/*
 * COM interface GSubclass over _GSubclass; new GSubclass() creates a GSubclassClass object through
 * CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace PelbeVan
{
    [CoClass(typeof(GSubclassClass))]
    [Guid("095D4B82-941B-4936-97F6-9C28716B9AF4")]
    [ComImport]
    public interface GSubclass : _GSubclass
    {
    }
}
