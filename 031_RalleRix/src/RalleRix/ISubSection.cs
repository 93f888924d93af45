/*
 * Lets new ISubSection() create ISubSectionClass; every member is inherited from _ISubSection.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISubSectionClass))]
    [Guid("1001CCC1-B22C-4967-AE5E-E1F85B794993")]
    [ComImport]
    public interface ISubSection : _ISubSection
    {
    }
}
