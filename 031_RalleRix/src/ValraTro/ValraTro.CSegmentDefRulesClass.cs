/*
 * Declares a COM proxy with two boolean calls keyed by an account ID. One works over a VBA
 * Collection of segment definitions, and the other over a single segment ID.
 */
namespace ValraTro
{
    using EvmeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBA;

    [Guid("DA57F66D-078F-4F85-85A5-27706FA025BE"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CSegmentDefRulesClass : _CSegmentDefRules, CSegmentDefRules
    {
        /// <summary>
        /// DataValidationError is passed by reference, so an error object can come back through it.
        /// DefaultSegment, SegmentId and IsDetail may be omitted, and they then arrive as false, 0
        /// and false.
        /// </summary>
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateSegmentDefinitions([In] int AccountID, [In, MarshalAs(UnmanagedType.Interface)] Collection SegmentDefinitions, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In, Optional, DefaultParameterValue(false)] bool DefaultSegment, [In, Optional, DefaultParameterValue(0)] int SegmentId, [In, Optional, DefaultParameterValue(false)] bool IsDetail);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateSegmentFromAccount([In] int AccountID, [In] int SegmentId, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In, Optional, DefaultParameterValue(false)] bool DefaultSegment, [In, Optional, DefaultParameterValue(false)] bool IsDetail);
    }
}
