/*
 * COM interface joining _CDataSource with EvmeVio._IDataSource; the CoClass attribute lets new
 * CDataSource() create a CDataSourceClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CDataSourceClass))]
    [Guid("F8C01268-35A2-5853-A8B2-76D5D98D85CF")]
    [ComImport]
    public interface CDataSource : _CDataSource, EvmeVio._IDataSource
    {
    }
}
