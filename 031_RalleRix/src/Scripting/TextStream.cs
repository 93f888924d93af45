/*
 * CoClass-backed COM interface: `new TextStream()` creates a TextStreamClass exposing the members
 * of ITextStream.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices.CustomMarshalers;

namespace Scripting
{
    [CoClass(typeof(TextStreamClass))]
    [Guid("C7F08FB9-4F6D-5333-8C93-EFAD550CAB41")]
    [ComImport]
    public interface TextStream : ITextStream
    {
    }
}
