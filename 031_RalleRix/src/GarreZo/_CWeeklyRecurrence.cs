/*
 * Weekly counterpart with the same three members, in the same order, as _CDailyRecurrence; vtable
 * slots follow this order, so members must not be reordered.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [ComImport, Guid("B670EDC1-1B6C-5820-86EC-92D15F8FA163"), TypeLibType(4304)]
    public interface _CWeeklyRecurrence
    {
        DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The element may be replaced on return.
        /// </summary>
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
    }
}
