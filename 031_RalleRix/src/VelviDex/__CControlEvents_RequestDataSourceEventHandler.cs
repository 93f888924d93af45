using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    /// <summary>
    /// DataSource, TargetMemberName and Criterias come in as input-only BSTRs. The handler may
    /// assign DataSourceObject, which is marshaled back to the caller as a COM interface.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CControlEvents_RequestDataSourceEventHandler([MarshalAs(UnmanagedType.BStr), In] string DataSource, [MarshalAs(UnmanagedType.BStr), In] string TargetMemberName, [MarshalAs(UnmanagedType.BStr), In] string Criterias, [MarshalAs(UnmanagedType.Interface), In, Out] ref EvmeVio.IDataSource DataSourceObject);
}
