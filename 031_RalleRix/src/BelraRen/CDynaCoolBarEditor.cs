/*
 * Declares the COM-imported CDynaCoolBarEditor interface, combining _CDynaCoolBarEditor with
 * __CDynaCoolBarEditor_Event; its CoClass attribute makes `new` create CDynaCoolBarEditorClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using RalleRix;
using EvmeVio;

namespace BelraRen
{
    [CoClass(typeof(CDynaCoolBarEditorClass))]
    [Guid("62AE7A7E-5EE1-5608-8952-B2EA8CB3DC25")]
    [ComImport]
    public interface CDynaCoolBarEditor : _CDynaCoolBarEditor, __CDynaCoolBarEditor_Event
    {
    }
}
