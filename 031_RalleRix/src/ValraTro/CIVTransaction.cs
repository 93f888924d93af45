/*
 * Writing new CIVTransaction() creates a CIVTransactionClass and returns it through this
 * interface; all of its members are inherited from _CIVTransaction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CIVTransactionClass))]
    [Guid("6D4EB29A-5A27-4F3C-A384-8260C5DB2B1B")]
    [ComImport]
    public interface CIVTransaction : _CIVTransaction
    {
    }
}
