/*
 * Declares the COM customer-helper interface; its CoClass attribute makes `new CCustomerHelper()`
 * create a CCustomerHelperClass.
 */
using System;
using System.Runtime.InteropServices;


namespace AlmeVan
{
    [Guid("7C4B3AA7-25A1-4BB5-8079-5C4EBAD1387A")]
    [ComImport]
    [CoClass(typeof(CCustomerHelperClass))]
    public interface CCustomerHelper : _CCustomerHelper
    {
    }
}
