/*
 * The CoClass link lets new TimeCategorizer() create a TimeCategorizerClass, seen as an
 * ICategorizer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(TimeCategorizerClass))]
    [Guid("B319A130-D8D2-5990-BB0F-F330E475085A")]
    [ComImport]
    public interface TimeCategorizer : ICategorizer
    {
    }
}
