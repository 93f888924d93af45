/*
 * Through CoClass, new ACLMulti() creates an ACLMultiClass that is both an IEnumString and an
 * IACList.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(ACLMultiClass))]
    [Guid("D6EB89D4-D656-5549-8811-7430BC59EF32")]
    [ComImport]
    public interface ACLMulti : IEnumString, IACList
    {
    }
}
