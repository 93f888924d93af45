using System;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ValraTro
{
    /// <summary>
    /// COM interop view of the audit component. DispIds start at zero here and must match the type
    /// library. Source and ExSrcKeyVal together name the audited record, so the same pair passed to
    /// InsertAuditEntry is what GetModificationInfo reads back. Old and new amounts marshal as
    /// Currency, limited to four decimal places.
    /// </summary>
    [ComImport]
    [Guid("63824477-40CA-45C2-B8F6-008F8E5CF59D")]
    [TypeLibType((short)0x10D0)]
    public interface _CAudit
    {
        /// <summary>
        /// Inserts audit entry into audit dataset.
        /// </summary>
        /// <param name="Delete">Documents delete.</param>
        /// <param name="Source">Audit transaction source.</param>
        /// <param name="ExSrcKeyVal">Audit transaction key value.</param>
        /// <param name="AuditMessage">Audit message.</param>
        /// <param name="OldAmount">Old amount.</param>
        /// <param name="NewAmount">New amount.</param>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InsertAuditEntry([In] bool Delete, [In][MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In][MarshalAs(UnmanagedType.BStr)] string AuditMessage, [In][MarshalAs(UnmanagedType.Currency)] decimal OldAmount, [In][MarshalAs(UnmanagedType.Currency)] decimal NewAmount);
        /// <summary>
        /// Gets last modification information from audit table.
        /// </summary>
        /// <param name="Source">Audit transaction source.</param>
        /// <param name="ExSrcKeyVal">Audit transaction key value.</param>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetModificationInfo([In][MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
    }
}
