/*
 * new CProperty() returns a CPropertyClass, offering only the members of _CProperty.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CPropertyClass))]
    [Guid("445CE46E-471C-44AC-9C24-04E9E824D364")]
    [ComImport]
    public interface CProperty : _CProperty
    {
    }
}
