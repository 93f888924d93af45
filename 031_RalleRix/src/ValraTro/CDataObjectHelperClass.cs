/*
 * Wraps a COM helper whose extern members handle loaded data objects, test datasets and look up
 * field descriptions from three kinds of source: a data-library field, an ADO field, or a table
 * name plus field name. The description comes back through a ref string rather than the bool
 * return value, which reports the call's own result. A cache-clearing call and a query-pattern
 * call take a data object id as a BSTR.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ClassInterface(ClassInterfaceType.None)]
    [Guid("CD9B4650-CCFE-494B-A56A-6F97A1AB2511")]
    [ComImport()]
    public class CDataObjectHelperClass : _CDataObjectHelper, CDataObjectHelper {

            /// <summary>
            /// DataObject is passed input-only as an interface pointer from another type library.
            /// </summary>
            [DispId(0x60030001)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void HandleDataObjectLoaded(
                [In()] 
                [MarshalAs(UnmanagedType.Interface)] 
                RalleRix.CDataObject DataObject);

            [DispId(0x60030014)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool IsHeaderDataSet(
                [In()] 
                [MarshalAs(UnmanagedType.Interface)] 
                EvmeVio.IDataSet Dataset);

            /// <summary>
            /// Field and Description are In/Out by ref, so the text is read back from Description
            /// after the call. When PrefixFieldName is omitted it is true. DataType is an optional
            /// ref that can also carry a value back.
            /// </summary>
            [DispId(0x60030015)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool GetFieldDescriptionDataLib(
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.Interface)] 
                ref SysaFen.CField Field, 
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.BStr)] 
                ref string Description, 
                [In()]  
                [Optional()]  
                [DefaultParameterValue(true)]  
                bool PrefixFieldName, 
                [In()]  
                [Out()]  
                [Optional()]  
                ref EvmeVio.DataTypeEnum DataType);

            /// <summary>
            /// Works the same way as the data-library overload, but takes an ADODB.Field. Its Field
            /// and Description refs can both be changed by the callee.
            /// </summary>
            [DispId(0x60030016)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool GetFieldDescriptionADO(
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.Interface)] 
                ref ADODB.Field Field, 
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.BStr)] 
                ref string Description, 
                [In()]  
                [Optional()]  
                [DefaultParameterValue(true)]  
                bool PrefixFieldName, 
                [In()]  
                [Out()]  
                [Optional()]  
                ref EvmeVio.DataTypeEnum DataType);

            /// <summary>
            /// Here PrefixFieldName has no default, so every caller must pass it. Table and field
            /// names go in as BSTRs, and Description returns by ref.
            /// </summary>
            [DispId(0x60030017)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool GetFieldDescription(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string TableName, 
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string FieldName, 
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.BStr)] 
                ref string Description, 
                [In()] 
                bool PrefixFieldName, 
                [In()]  
                [Out()]  
                [Optional()]  
                ref EvmeVio.DataTypeEnum DataType);

            [DispId(0x6003001F)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void ClearDataObjectUsedCache();

            /// <summary>
            /// Takes the id as a BSTR and returns a BSTR string.
            /// </summary>
            [DispId(0x60030020)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern string IsDataObjectUsed_QueryPattern(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string DataObjectID);

            /// <summary>
            /// SetWarehouseDataObjectHidden and SetCurrencyDataObjectHidden both take the data
            /// object input-only and return nothing.
            /// </summary>
            [DispId(0x60030021)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void SetWarehouseDataObjectHidden(
                [In()] 
                [MarshalAs(UnmanagedType.Interface)] 
                RalleRix.CDataObject DataObject);

            [DispId(0x60030022)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void SetCurrencyDataObjectHidden(
                [In()] 
                [MarshalAs(UnmanagedType.Interface)] 
                RalleRix.CDataObject DataObject);
    }
}
