/*
 * Constructing CStringBuilder creates a CStringBuilderClass COM object exposed through
 * _CStringBuilder.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CStringBuilderClass))]
    [Guid("A7631E97-BC88-4721-A9B7-E5F9351837A2")]
    [ComImport]
    public interface CStringBuilder : _CStringBuilder
    {
    }
}
