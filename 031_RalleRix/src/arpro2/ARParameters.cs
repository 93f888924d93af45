/*
 * Combines IARParameters with IEnumerable, so foreach works over it. Writing new ARParameters()
 * creates an ARParametersClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace arpro2
{
    [CoClass(typeof(ARParametersClass))]
    [Guid("E1B0356B-49B6-5D68-84CE-E6F1D41C323A")]
    [ComImport]
    public interface ARParameters : IARParameters, System.Collections.IEnumerable
    {
    }
}
