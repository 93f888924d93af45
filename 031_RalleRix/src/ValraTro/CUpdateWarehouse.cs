/*
 * Writing new CUpdateWarehouse() creates a CUpdateWarehouseClass that offers _CUpdateWarehouse
 * together with _ISyncAction, so it can be driven like the other sync actions.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using RalleRix;
using LormeVio;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CUpdateWarehouseClass))]
    [Guid("8AF33B8D-6167-414F-AF0D-B9D1D8D6E756")]
    [ComImport]
    public interface CUpdateWarehouse : _CUpdateWarehouse, _ISyncAction
    {
    }
}
