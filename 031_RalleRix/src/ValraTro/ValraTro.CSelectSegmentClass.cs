/*
 * Declares a COM proxy for two selection calls that exchange VBA Collections, flags and display
 * strings with the native side.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBA;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("60DF669A-3619-4CCA-A13F-F0B35BF75252"), ComImport]
    public class CSelectSegmentClass : _CSelectSegment, CSelectSegment
    {
        /// <summary>
        /// ShowSegmentSelector returns a bool and can write back the display text, the selected
        /// Collection and the none-filter flag through its ref arguments. UseShowFilterOption and
        /// ShowSegmentOption default to false, and a C# caller may leave out the ref arguments
        /// SegmentDefOrder and SegmentOption.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowSegmentSelector([In] SegmentFilterDisplayEnum SegmentFilterDisplay, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string SegmentDefinitionsDisplay, [In, Out, MarshalAs(UnmanagedType.Interface)] ref Collection SelectedSegments, [In, Out] ref bool NoneSegmentFilter, [In, Optional, DefaultParameterValue(false)] bool UseShowFilterOption, [In, MarshalAs(UnmanagedType.Interface), Out, Optional] ref CSegmentDefOrder SegmentDefOrder, [In, Optional, DefaultParameterValue(false)] bool ShowSegmentOption, [In, Out, Optional] ref SegmentDisplayOptionEnum SegmentOption);
        /// <summary>
        /// The inputs are SegmentSelection and NoneSegmentSelection. The result comes back only
        /// through the three ref arguments.
        /// </summary>
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InverseSegmentSelection([In, MarshalAs(UnmanagedType.Interface)] Collection SegmentSelection, [In] bool NoneSegmentSelection, [In, Out, MarshalAs(UnmanagedType.Interface)] ref Collection SegmentInversion, [In, Out] ref bool NoneSegmentInversion, [In, MarshalAs(UnmanagedType.BStr), Out] ref string SegmentDisplay);
    }
}
