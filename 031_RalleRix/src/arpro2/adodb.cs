/*
 * Option values for connecting, cursor placement, cursor type and locking, plus a COM-imported
 * parameter collection class. The class has no managed bodies: every member is an extern
 * InternalCall routed to the COM object, GetEnumerator adapts its COM enumerator so foreach works,
 * Item returns one ARParameter and Count returns a 16-bit total.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
namespace arpro2
{
[GuidAttribute("2403AFB2-B3A0-11D1-8BE9-083B23000000")]
public enum ADOConnectMode
{
ddADOModeUnknown = 0,
ddADOModeRead = 1,
ddADOModeWrite = 2,
/// <summary>
/// Read (1) plus Write (2) combined.
/// </summary>
ddADOModeReadWrite = 3,
ddADOModeShareDenyRead = 4,
ddADOModeShareDenyWrite = 8,
/// <summary>
/// Equals ShareDenyRead (4) combined with ShareDenyWrite (8).
/// </summary>
ddADOModeShareExclusive = 12,
ddADOModeShareDenyNone = 16
}
[GuidAttribute("46DED4EF-DC35-438E-8B49-7E7C7AE4D812")]
public enum ADOCursorLocation
{
ddADOUseServer = 2,
ddADOUseClient = 3
}
[GuidAttribute("F153AFBA-3276-4019-A29C-83B4B9E30C2A")]
public enum ADOCursorType
{
ddADOOpenForwardOnly = 0,
ddADOOpenKeyset = 1,
ddADOOpenDynamic = 2,
ddADOOpenStatic = 3
}
[GuidAttribute("2403AFB0-B3A0-11D1-8BE9-083B23000000")]
public enum ADOLockType
{
/// <summary>
/// Only negative member; the others run from 1 to 4.
/// </summary>
ddADOLockUnspecified = -1,
ddADOLockReadOnly = 1,
ddADOLockPessimistic = 2,
ddADOLockOptimistic = 3,
ddADOLockBatchOptimistic = 4
}
[ComImport, GuidAttribute("899D15B1-73EA-47B5-BFCF-6AD6A43F03A3"), ClassInterfaceAttribute((short)0), DefaultMemberAttribute("Item")]
public class ARParametersClass : IARParameters, ARParameters, System.Collections.IEnumerable
{
/// <summary>
/// Dispatch ID -4 marks the COM enumeration member; the custom marshaler converts it to an
/// IEnumerator.
/// </summary>
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[DispId(-4)]
[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
public virtual extern System.Collections.IEnumerator GetEnumerator();
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[DispId(0)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern ARParameter Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
[DispId(1)]
public virtual extern short Count();
}
}
