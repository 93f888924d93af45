/*
 * Declares a dual COM interface over a list of data-source items. AddDataSource takes an ID and
 * value and returns an IDataSourceItem, GetEnumerator walks the items, and Remove and Sort change
 * the list.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [ComImport, Guid("F8C01268-35A2-5853-A8B2-76D5D98D85CF"), TypeLibType(4304)]
    public interface _CDataSource
    {
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IDataSourceItem AddDataSource([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// FHidden keeps this out of type-library browsers. The custom marshaler turns the COM
        /// enumerator into an IEnumerator so foreach works.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        /// <summary>
        /// Index is passed by reference, so the COM side may write back to the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Sort();
    }
}
