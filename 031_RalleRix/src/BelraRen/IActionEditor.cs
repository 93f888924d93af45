/*
 * Declares the COM-imported IActionEditor interface over _IActionEditor; its CoClass attribute
 * makes `new IActionEditor()` create IActionEditorClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IActionEditorClass))]
    [Guid("5AF7F5D8-BB1E-4878-BAC5-F9E8F551BAD1")]
    [ComImport]
    public interface IActionEditor : _IActionEditor
    {
    }
}
