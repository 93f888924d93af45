/*
 * COM interface pairing a next-run calculation with XML save and load, called through vtable slots
 * in declared order.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    /// <summary>
    /// Same GUID as CDailyRecurrence, so a cast to either requests the same COM interface.
    /// </summary>
    [ComImport, Guid("49507C4A-2F84-5C76-9EF4-33402A6D9E65"), TypeLibType(4304)]
    public interface _CDailyRecurrence
    {
        /// <summary>
        /// Both DateTime arguments and the result cross COM as OLE Automation dates.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        System.DateTime CalculateNextRun([In]System.DateTime LastRun, [In]System.DateTime ScheduledTime);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);
    }
}
