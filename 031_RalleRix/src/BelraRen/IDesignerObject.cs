/*
 * Declares the COM-imported IDesignerObject interface over _IDesignerObject; its CoClass attribute
 * makes `new IDesignerObject()` create IDesignerObjectClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IDesignerObjectClass))]
    [Guid("5A767234-2F42-4685-A96E-CE1A57E601B4")]
    [ComImport]
    public interface IDesignerObject : _IDesignerObject
    {
    }
}
