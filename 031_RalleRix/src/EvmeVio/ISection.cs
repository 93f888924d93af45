/*
 * new ISection() creates an ISectionClass; CUtilsClass.ShowDataBinding takes two ISection
 * arguments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(ISectionClass))]
    [Guid("4CCF2FDA-29BC-49C7-90AA-B578BA1809C1")]
    [ComImport]
    public interface ISection : global::EvmeVio._ISection
    {
    }
}
