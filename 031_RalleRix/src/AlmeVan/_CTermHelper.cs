/*
 * Declares one COM method that returns a due date computed from a term id and a transaction date.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [ComImport, Guid("CD9EF1E1-AFC0-57B4-BEBE-6607954D2826"), TypeLibType(4304)]
    public interface _CTermHelper
    {
        [DispId(0x60050002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime GetDueDate([In] int ExTermId, [In] DateTime TransactionDate);
    }
}
