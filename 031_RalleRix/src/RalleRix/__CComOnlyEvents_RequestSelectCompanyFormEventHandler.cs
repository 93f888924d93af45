/*
 * Handler type that passes an ISelectCompany by reference, so handlers can supply one.
 */
using System;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CComOnlyEvents_RequestSelectCompanyFormEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISelectCompany SelectCompany);
}
