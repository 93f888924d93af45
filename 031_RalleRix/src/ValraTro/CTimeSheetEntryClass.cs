/*
 * Wraps a single COM time-sheet entry. It exposes entry time, exit time and comment as get_/set_
 * accessor pairs, along with a duration query and XML serialization. Each accessor pair shares one
 * DISPID, which makes it a single COM property.
 */
namespace ValraTro
{
    using LormeVio;
    using MSXML2;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 2), Guid("C8D6B889-ED0E-4AC1-AF5C-9901BEBA154A"), ComImport, ClassInterface((short) 0)]
    public class CTimeSheetEntryClass : _CTimeSheetEntry, CTimeSheetEntry, _IXMLSerializable
    {
        /// <summary>
        /// The getter and setter share DISPID 0x68030002. The setter takes its value by reference,
        /// so callers must pass a variable rather than an expression.
        /// </summary>
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime get_EntryHour();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030002)]
        public virtual extern void set_EntryHour([Out, In] ref DateTime p0);
        [DispId(0x68030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime get_ExitHour();
        [DispId(0x68030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_ExitHour([Out, In] ref DateTime p0);
        /// <summary>
        /// The comment crosses as a BSTR. Its setter below also takes the string by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030000), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Comment();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030000)]
        public virtual extern void set_Comment([Out, In, MarshalAs(UnmanagedType.BStr)] ref string p0);
        /// <summary>
        /// The duration returns as COM currency, so the result carries at most four decimal places.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        public virtual extern decimal TotalDuration();
        /// <summary>
        /// Uses the same serialization contract as the collection class, so both can be written
        /// into MSXML elements.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
    }
}
