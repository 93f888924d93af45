/*
 * Declares the COM-imported IConditionEditor interface over _IConditionEditor; its CoClass
 * attribute makes `new IConditionEditor()` create IConditionEditorClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IConditionEditorClass))]
    [Guid("47877C2C-EF73-4075-AED7-A3104671EA2D")]
    [ComImport]
    public interface IConditionEditor : _IConditionEditor
    {
    }
}
