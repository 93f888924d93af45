/*
 * Declares a COM proxy with one void call that takes an IDataSet and three optional arguments.
 * UseRule defaults to false. SectionType and the by-reference SecionValue declare no default
 * value, so a C# caller that omits them passes zero for each.
 */
namespace ValraTro
{
    using EvmeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("1E98BC0B-AFF2-499B-B472-EAA42BE72F9A")]
    public class CSegmentDefsClass : _CSegmentDefs, CSegmentDefs
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        public virtual extern void InitializeDefaultSegmentDefinitions([In, MarshalAs(UnmanagedType.Interface)] IDataSet Dataset, [In, Optional, DefaultParameterValue(false)] bool UseRule, [In, Optional] SegmentDefSectionTypeEnum SectionType, [In, Out, Optional] ref int SecionValue);
    }
}
