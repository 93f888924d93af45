/*
 * new CSplitter() creates a CSplitterClass whose interface also inherits __CSplitter_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CSplitterClass))]
    [Guid("C565FBEA-6CA6-414C-84E4-CF0FDA446108")]
    [ComImport]
    public interface CSplitter : _CSplitter, __CSplitter_Event
    {
    }
}
