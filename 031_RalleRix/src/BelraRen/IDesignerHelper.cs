/*
 * Declares the COM-imported IDesignerHelper interface over _IDesignerHelper; its CoClass attribute
 * makes `new IDesignerHelper()` create IDesignerHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IDesignerHelperClass))]
    [Guid("927662E1-A0F4-4124-9BEC-BCA1FA837605")]
    [ComImport]
    public interface IDesignerHelper : _IDesignerHelper
    {
    }
}
