/*
 * COM interface over _CSyncReject; new CSyncReject() creates a CSyncRejectClass through the
 * CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CSyncRejectClass))]
    [Guid("63FA5F47-422B-4137-B401-CEF759EADA8A")]
    [ComImport]
    public interface CSyncReject : _CSyncReject
    {
    }
}
