/*
 * Handler type given a connection string, which can set Cancel through its by-reference flag.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CDatabase_BeforeOpenDatabaseEventHandler([In, Out] ref bool Cancel, [MarshalAs(UnmanagedType.BStr), In] string ConnectionString);
}
