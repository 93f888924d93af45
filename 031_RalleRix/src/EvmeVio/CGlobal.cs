/*
 * Read-only global values: four strings and PERMISSION_ADD, an int; new CGlobal() creates a
 * CGlobalClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [Guid("1C865ED8-CCC9-4C19-9C5E-092FD1B4E0F0")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CGlobal
    {
        /// <summary>
        /// Without MarshalAs these strings still marshal as BSTR, the COM interop default, like the
        /// two below.
        /// </summary>
        string PERMISSION_CREATE_GROUP_AUTOTASK { get; }
        string PERMISSION_CREATE_PERSONAL_AUTOTASK { get; }
        string PERMISSION_VIEW { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string PERMISSION_EDIT { [return: MarshalAs(UnmanagedType.BStr)] get; }
        int PERMISSION_ADD { get; }
    }

    [CoClass(typeof(CGlobalClass))]
    [Guid("92525788-10A4-4B5D-A6B7-E6E21A64D77D")]
    [ComImport]
    public interface CGlobal : _CGlobal
    {
    }
}
