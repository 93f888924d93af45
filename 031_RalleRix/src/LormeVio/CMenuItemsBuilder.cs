/*
 * Creatable interface: new CMenuItemsBuilder() returns a CMenuItemsBuilderClass reached through
 * _CMenuItemsBuilder.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CMenuItemsBuilderClass))]
    [Guid("1C281124-E744-4E2D-B30F-62CE976577B0")]
    [ComImport]
    public interface CMenuItemsBuilder : _CMenuItemsBuilder
    {
    }
}
