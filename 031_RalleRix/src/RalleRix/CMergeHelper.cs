/*
 * COM interface over _CMergeHelper; new CMergeHelper() creates a CMergeHelperClass through the
 * CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CMergeHelperClass))]
    [Guid("42B2B0D9-5E3A-47D7-91E9-1EC0C886704C")]
    [ComImport]
    public interface CMergeHelper : _CMergeHelper
    {
    }
}
