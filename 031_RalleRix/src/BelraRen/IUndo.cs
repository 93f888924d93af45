/*
 * Pairs the _IUndo members with IUndoClass so that new IUndo() creates that coclass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(IUndoClass))]
    [Guid("C9AF8091-99C8-4BB3-AF86-E026F6F935CA")]
    [ComImport]
    public interface IUndo : _IUndo
    {
    }
}
