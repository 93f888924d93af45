namespace SydeTor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Class CUtilsClass. This class cannot be inherited.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("E73C8E3F-64F5-4577-835F-0862F76255F0")]
    public class CUtilsClass : _CUtils, CUtils
    {
        /// <summary>
        /// Fixes the name of the SQL server database.
        /// </summary>
        /// <param name="Value">The value.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080000)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string FixSQLServerDatabaseName([In, MarshalAs(UnmanagedType.BStr)] string @Value);

        /// <summary>
        /// Determines whether [is valid SQL server database name] [the specified value].
        /// </summary>
        /// <param name="Value">The value.</param>
        /// <param name="Silent">if set to <c>true</c> no message box is shown.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080001)]
        extern public virtual bool IsValidSQLServerDatabaseName([In, Out, MarshalAs(UnmanagedType.BStr)] ref string @Value, [In] bool @Silent= true);

        /// <summary>
        /// Determines whether [is SQL server reserved word] [the specified value].
        /// </summary>
        /// <param name="Value">The value.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080002)]
        extern public virtual bool IsSQLServerReservedWord([In, MarshalAs(UnmanagedType.BStr)] string @Value);
        
        /// <summary>
        /// Determines whether the specified SQLServer connection is SQLServer express edition
        /// </summary>
        /// <param name="Connection">The Connection DynaData connection with SQLServer DBMS</param>
        /// <returns>True if the connection is SQLServer Express</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080003)]
        extern public virtual bool IsSQLServerExpressEdition([In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection @Connection);
    }
}
