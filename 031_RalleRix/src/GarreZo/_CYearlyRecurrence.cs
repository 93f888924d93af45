/*
 * Yearly COM interface whose GUID matches CYearlyRecurrence; its three members occupy vtable slots
 * in the order written.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [ComImport, Guid("7B0F7516-3A12-5DAB-A894-22428A9C90CE"), TypeLibType(4304)]
    public interface _CYearlyRecurrence
    {
        /// <summary>
        /// DateTime arguments and result are marshaled as OLE Automation dates.
        /// </summary>
        DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
    }
}
