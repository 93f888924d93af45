/*
 * Creatable class whose extern members do no managed work; each call goes to the COM object for
 * the next-run calculation and XML save and load.
 */
using System;
using System.Runtime.InteropServices;

namespace GarreZo
{
    /// <summary>
    /// The single public CalculateNextRun implicitly implements the matching member of each listed
    /// interface that declares it, so every route reaches one COM method.
    /// </summary>
    [ComImport()]
    [Guid("9224A064-74F2-4F50-ADBE-6D6D781F7A51")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDailyRecurrenceClass : _CDailyRecurrence, CDailyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
    {
        /// <summary>
        /// Computes the next run time from the last run and the scheduled time. It is reached
        /// through _IRecurrence and has no DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual System.DateTime CalculateNextRun([In]System.DateTime LastRun, [In]System.DateTime ScheduledTime);

        /// <summary>
        /// Element travels both ways and may come back replaced; the returned element is a separate
        /// value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref MSXML2.IXMLDOMElement Element);
    }
}
