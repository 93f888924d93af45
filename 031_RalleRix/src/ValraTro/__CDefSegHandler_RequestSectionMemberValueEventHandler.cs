/*
 * The handler type for RequestSectionMemberValue: given a container and a section type, the
 * handler writes MemberValue, a ref BStr that carries the string back to the COM caller.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComVisible(false)]
    public delegate void __CDefSegHandler_RequestSectionMemberValueEventHandler([In, MarshalAs(UnmanagedType.Interface)] ValraTro.CSegmentContainer Container, [In] ValraTro.SegmentDefSectionTypeEnum SectionType, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MemberValue);
}
