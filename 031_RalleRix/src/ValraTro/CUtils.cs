/*
 * Writing new CUtils() creates a CUtilsClass and returns it through this interface, which only
 * inherits _CUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("F71C07E1-D3C2-4CB6-ADCE-0A1E3954F031")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
