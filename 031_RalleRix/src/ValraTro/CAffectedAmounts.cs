/*
 * Writing new CAffectedAmounts() creates a CAffectedAmountsClass, typed by this empty interface,
 * which inherits all its members from _CAffectedAmounts.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using Scripting;

namespace ValraTro
{
    [CoClass(typeof(CAffectedAmountsClass))]
    [Guid("064FB5B1-D02E-47BE-9290-1E27443956F9")]
    [ComImport]
    public interface CAffectedAmounts : _CAffectedAmounts
    {
    }
}
