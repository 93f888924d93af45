/*
 * Declares managed bindings to a COM type library: event handler delegates, an imported dispatch
 * interface, value enums and two coclass wrappers. No method has a managed body; each is extern
 * with InternalCall, so the runtime forwards the call to the COM object by interface and dispatch
 * ID. Interface parameters cross as COM interface pointers and strings as BSTRs, and ref
 * parameters let the COM side write values back.
 */
namespace BelraRen
{

using System.Runtime.InteropServices;


/// <summary>
/// Hidden from COM type export; both delegates take the designer object plus a feature or feature
/// collection, each marshaled as an interface pointer.
/// </summary>
[ComVisibleAttribute(false)]
public delegate void __CForm_FormAdvFeatureExecuteEventHandler(
	[In, MarshalAs(UnmanagedType.Interface)]
_IDesignerObject DesignerObject, 
	[In, MarshalAs(UnmanagedType.Interface)]
LormeVio.CFormAdvFeature FormAdvFeature);


[ComVisibleAttribute(false)]
public delegate void __CForm_FormAdvFeaturesCreatedEventHandler(
	[In, MarshalAs(UnmanagedType.Interface)]
_IDesignerObject DesignerObject, 
	[In, MarshalAs(UnmanagedType.Interface)]
LormeVio.CFormAdvFeatures FormAdvancedFeatures);

}
namespace BrimeNia
{

using System;

using System.Runtime.InteropServices;

using System.Runtime.CompilerServices;








/// <summary>
/// Its TypeLibType value 4304 combines the dispatchable, dual, non-extensible and hidden flags, so
/// calls can bind through the vtable or by dispatch ID.
/// </summary>
[ComImportAttribute()]

[TypeLibTypeAttribute((System.Int16)4304)]

[GuidAttribute("1D47FFF5-D9EA-44BC-809E-74D80A069C2B")]
public interface _CUtils
{



/// <summary>
/// SelectedMember is in/out, so the caller's string is sent in and may be replaced by the one the
/// COM side leaves there.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020000)]

bool ShowDataBinding(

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

bool ShowEventsEditor(

	[In, MarshalAs(UnmanagedType.Interface)]
	RalleRix.CEvent SolmelioEvent, 

	[In, Optional, MarshalAs(UnmanagedType.Interface)]
	LormeVio.CParameters EventCustomParameters);


[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020002)]

bool ExecuteExclusiveTransactional(

	[In, MarshalAs(UnmanagedType.Interface)]
	LormeVio.ISyncAction Action);

}

}
namespace RalleRix
{

using System;

using System.Runtime.InteropServices;

using System.Runtime.CompilerServices;



/// <summary>
/// Values are implicit, so avNone is 0, avAllowed 1 and avDenied 2, and reordering members would
/// change what the COM side receives.
/// </summary>
[GuidAttribute("4E7D0832-F761-47B0-AA70-7374F3717019")]
public enum AccessValueEnum
{

	avNone,

	avAllowed,

	avDenied,
}


[GuidAttribute("808724E9-27B7-4A50-85FA-8C9026E755A5")]
public enum AttachmentSourceEnum
{

	aseFile,

	aseScanner,
}


[GuidAttribute("FBC77725-1526-463D-9717-AD5C2F9F469F")]
public enum AttachmentStatusEnum
{

	asDefault,

	asAdded,

	asDeleted,

	asCanceled,
}


[GuidAttribute("BB6FDA80-2DCB-4F4E-BB16-F7533DBAFA28")]
public enum AutoStartActionEnum
{

	asaNone,

	asaSQLWizard,

	asaAutoConnect,

	asaShowObject,
}


[GuidAttribute("9A3864E4-E1B1-4B5D-8702-6D647E3BBDBA")]
public enum AutoYesNoEnum
{

	aynAuto,

	aynYes,

	aynNo,
}


[GuidAttribute("3276AB74-607F-4562-A646-D1083EDEA553")]
public enum BackupFrequencyEnum
{

	bfNever,

	bfDaily,

	bfWeekly,

	bfSemimonthly,

	bfMonthly,
}


[GuidAttribute("D033B48F-7ACD-4C7B-A11B-B1EA7411D3FF")]
public enum BackupOperationEnum
{

	boBackup,

	boRestoration,

	boReconstruction,

	boConversion,

	boCopy,
}


[GuidAttribute("76E63029-F911-462B-8527-99C2CF328CE8")]
public enum BaseRoleTypeEnum
{

	brtNTGroup,

	brtUser,
}


[GuidAttribute("2B5191CD-B82C-4259-8F3D-81B910DE934D")]
public enum ButtonTypeEnum
{

	btAuthenticate,

	btCancel,
}





/// <summary>
/// ClassInterface value 0 means no class interface is generated, so members are reached through the
/// listed interfaces; ComSourceInterfaces names the event source interface as a null-terminated
/// list.
/// </summary>
[ComImportAttribute()]

[TypeLibTypeAttribute((System.Int16)2)]

[GuidAttribute("91B261F5-C50D-4ACC-9FB2-DE18E4DDD0DA")]

[ClassInterfaceAttribute((System.Int16)0)]

[ComSourceInterfacesAttribute("RalleRix.__CActions\0")]
public class CActionsClass : _CActions, CActions, __CActions_Event, 
	LormeVio._IXMLSerializable, EvmeVio._IContext, 
	System.Collections.IEnumerable
{



/// <summary>
/// Implemented explicitly because the class also declares an event named CanExecuteAction, so
/// callers must cast to _CActions; the outcome comes back through ref Result rather than a return
/// value.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x60020007)]
extern void _CActions.CanExecuteAction(

	[In, MarshalAs(UnmanagedType.Interface)]
	IAction Action, 

	[In]
	bool ForceExecutionOnNoRecord, 

	[In, Out]
	ref bool AllowBeep, 

	[In, Out]
	ref bool Result);


/// <summary>
/// DispID -4 is the standard COM new-enumerator slot, and the custom marshaler wraps the returned
/// IEnumVARIANT as an IEnumerator so foreach can walk the collection.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]

[DispIdAttribute(-4)]

[TypeLibFuncAttribute((System.Int16)64)]
public virtual extern System.Collections.IEnumerator GetEnumerator();


/// <summary>
/// Action is passed by ref, so the COM side can replace the caller's reference with another object.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x6002000a)]
public virtual extern void Add(
	[In, Out, MarshalAs(UnmanagedType.Interface)]
	ref IAction Action);


/// <summary>
/// Index is marshaled as a VARIANT, so the COM side decides how to read its type.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x6002000b)]
public virtual extern void Remove(

	[In, MarshalAs(UnmanagedType.Struct)]
	object Index);


[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x6002000c)]
public virtual extern void RemoveByPtr(

	[In]
	int Ptr);


[MethodImplAttribute(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]

[DispIdAttribute(0x6002000d)]
public virtual extern IAction GetActionFromID(

	[In, MarshalAs(UnmanagedType.BStr)]
	string ID);


/// <summary>
/// EventParams and CustomParams are optional in/out references the COM side may rewrite.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x6002000e)]
public virtual extern bool Execute(

	[In, MarshalAs(UnmanagedType.Interface)]
	LormeVio.CProperties Properties, 

	[In, Out, MarshalAs(UnmanagedType.IDispatch), Optional]
	ref object EventParams, 

	[In, Out, MarshalAs(UnmanagedType.Interface), Optional]
	ref LormeVio.CParameters CustomParams, 

	[In]
	bool ForceExecutionOnNoRecord = false);


[MethodImplAttribute(MethodImplOptions.InternalCall)]

[DispIdAttribute(0x6002000f)]
public virtual extern bool ExecuteAction(

	[In, MarshalAs(UnmanagedType.Interface)]
	IAction Action, 

	[In]
	bool ForceCanExecute);


[MethodImplAttribute(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern MSXML2.IXMLDOMElement XMLSerialize(
	[In, Out, MarshalAs(UnmanagedType.Interface)]
	ref MSXML2.IXMLDOMElement Element);


[MethodImplAttribute(MethodImplOptions.InternalCall)]
public virtual extern void XMLDeserialize(
	[In, Out, MarshalAs(UnmanagedType.Interface)]
	ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Subscribing with += connects the handler to the COM connection point of the __CActions
        /// source interface.
        /// </summary>
        public virtual extern event __CActions_CanExecuteActionEventHandler CanExecuteAction;
}





[ComImportAttribute()]

[TypeLibTypeAttribute((System.Int16)2)]

[GuidAttribute("244D0E31-5AFB-4F7F-818D-0F08A3FF1467")]

[ClassInterfaceAttribute((System.Int16)0)]
public class CAddonUtilsClass : _CAddonUtils, CAddonUtils
{



/// <summary>
/// Returns an untyped IDispatch object, so callers must cast it or use late binding to reach its
/// members.
/// </summary>
[MethodImplAttribute(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.IDispatch)]

[DispIdAttribute(0x60020000)]
public virtual extern object CreateObject(

	[In, MarshalAs(UnmanagedType.BStr)]
	string sProgId);

}

}
