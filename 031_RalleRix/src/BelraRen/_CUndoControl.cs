/*
 * Declares a COM interface, matched by its GUID, through which callers ask a COM object to undo,
 * redo, record an undo snapshot or clear its history.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    /// <summary>
    /// Because of ComImport, the methods have no .NET body; each call goes to the COM object that
    /// was cast to this interface.
    /// </summary>
    [ComImport, Guid("0CB99CB9-0935-5B28-BA50-80E9FCEF2279"), TypeLibType(4304)]
    public interface _CUndoControl
    {
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool Redo();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool Undo();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool TakeUndoSnapShot();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Clear();
    }
}
