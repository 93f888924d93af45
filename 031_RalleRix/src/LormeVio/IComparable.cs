/*
 * Inside LormeVio this name hides System.IComparable, so code here must qualify the .NET one; new
 * IComparable() creates IComparableClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(IComparableClass))]
    [Guid("DA25D503-877C-428A-AF6B-0F471E41E638")]
    [ComImport]
    public interface IComparable : _IComparable
    {
    }
}
