/*
 * Declares a COM proxy with two void calls: AddSegmentDefSection takes a SegmentDefSectionTypeEnum
 * value, and AddValueChangeMember takes a member name as a BSTR. Their DispIds start at
 * 0x6002000c, and late-bound callers reach them by those numbers.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("62CE3960-97E6-4F2A-BCB3-1047E3F57B19"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CSegmentContainerClass : _CSegmentContainer, CSegmentContainer
    {
        [DispId(0x6002000c), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddSegmentDefSection([In] SegmentDefSectionTypeEnum SectionType);
        [DispId(0x6002000d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddValueChangeMember([In, MarshalAs(UnmanagedType.BStr)] string MemberName);
    }
}
