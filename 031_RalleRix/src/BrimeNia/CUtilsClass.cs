/*
 * Declares a COM class whose three members all run in the COM component behind it. The runtime
 * forwards each extern call through interop, marshaling sections, data objects and parameters as
 * interface pointers and strings as BSTRs.
 */
namespace BrimeNia
{

using System;

using System.Runtime.InteropServices;

using System.Runtime.CompilerServices;

[ComImportAttribute()]

[GuidAttribute("13450BE7-283E-4BEF-B4D7-C8D641CE8140")]

[TypeLibTypeAttribute((System.Int16)2)]

[ClassInterfaceAttribute((System.Int16)0)]
public class CUtilsClass : _CUtils, CUtils
{



/// <summary>
/// SelectedMember is marshaled both ways, so the caller's value goes in and whatever the component
/// leaves in it is copied back after the call.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020000)]
public virtual extern bool ShowDataBinding(

	[In]
	EvmeVio.DataTypeEnum SupportedDataTypes, 

	[In, MarshalAs(UnmanagedType.Interface)]
	RalleRix.CDataObject DataObject, 

	[In, MarshalAs(UnmanagedType.Interface)]
	EvmeVio.ISection Section, 

	[In, MarshalAs(UnmanagedType.Interface)]
	EvmeVio.ISection DetailSection, 

	[In, Out, MarshalAs(UnmanagedType.BStr)]
	ref string SelectedMember);


[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020001)]
public virtual extern bool ShowEventsEditor(

	[In, MarshalAs(UnmanagedType.Interface)]
	RalleRix.CEvent SolmelioEvent, 

	[In, Optional, MarshalAs(UnmanagedType.Interface)]
	LormeVio.CParameters EventCustomParameters);


[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020002)]
public virtual extern bool ExecuteExclusiveTransactional(

	[In, MarshalAs(UnmanagedType.Interface)]
	LormeVio.ISyncAction Action);

}

}
