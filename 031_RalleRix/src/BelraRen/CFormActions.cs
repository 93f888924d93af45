/*
 * Declares the COM-imported CFormActions interface; its CoClass attribute makes `new
 * CFormActions()` create CFormActionsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CFormActionsClass))]
    [Guid("57F93623-8C9C-4347-93D3-47AF3B65B661")]
    [ComImport]
    public interface CFormActions : _CFormActions
    {
    }
}
