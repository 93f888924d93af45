/*
 * Makes new IHistFilterReport() create an IHistFilterReportClass, used through the members of
 * ValraTro._IHistFilterReport.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(IHistFilterReportClass))]
    [Guid("2AC5CBE1-28C1-4C4E-A57B-5E462CD211C2")]
    [ComImport]
    public interface IHistFilterReport : ValraTro._IHistFilterReport
    {
    }
}
