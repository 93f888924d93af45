/*
 * Gathers _CComboDataSource, XML serialization and _IAction into one COM interface; new
 * CComboDataSource() creates the CComboDataSourceClass coclass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CComboDataSourceClass))]
    [Guid("D214E7F9-E9D5-5251-9990-A275C54FCACA")]
    [ComImport]
    public interface CComboDataSource : _CComboDataSource, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
