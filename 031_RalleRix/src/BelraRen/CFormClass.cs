/*
 * Declares a managed wrapper for a COM form object in which every property, method and event is an
 * extern stub, so each read, call and subscription is forwarded to the underlying COM object and
 * no managed code runs. The class holds no fields, so all form state lives on the COM side. One
 * instance stands in for several COM interfaces at once, so callers can use the same object as a
 * form, an XML-serializable element, a window subclass, a designer object or an IForm. Members
 * marked with DispId are bound to those dispatch IDs. Optional parameters let managed callers
 * leave out trailing arguments.
 */
namespace BelraRen
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with the Guid means that constructing this class creates the registered COM class
	/// with that CLSID. ClassInterfaceType.None stops the runtime from generating a class
	/// interface, so callers go through the listed interfaces. ComSourceInterfaces takes event
	/// interface names separated and ended by a null character; here the list holds a single name,
	/// __CForm.
	/// </summary>
	[ComImport]
	[TypeLibType(2)]
	[Guid("D67A6846-AC7C-4978-A7F1-63F55157E121")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("BelraRen.__CForm\x0")]
	public class CFormClass : _CForm, CForm, __CForm_Event, LormeVio._IXMLSerializable, PelbeVan._ISubclass, _IDesignerObject, RalleRix._IForm
	{
		/// <summary>
		/// The getters of these read-only properties are extern InternalCall, so each read is a
		/// call into the COM object rather than a read of a managed field.
		/// </summary>
		public virtual extern string ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern string DataObjectID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern RalleRix.CMenuLocations MenuLocations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern EvmeVio.DynaObjectType ObjectType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// This is an explicit implementation, so Section is reachable only through a
		/// _IDesignerObject reference and has no setter there. The get_Section and set_Section
		/// methods below give public read and write access.
		/// </summary>
		extern EvmeVio.ISection BelraRen._IDesignerObject.Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// get_Section and set_Section share one DispId, which makes them the getter and setter of
		/// a single COM property. The setter accepts any IDispatch object, while the getter hands
		/// back an ISection interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x68030032)]
		[SpecialName]
		public virtual extern EvmeVio.ISection get_Section();
		[DispId(0x68030032)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_Section([In][MarshalAs(UnmanagedType.IDispatch)] object rhs);
		/// <summary>
		/// Form follows the same property pattern, but the setter passes its argument by reference
		/// in both directions, so the COM side may replace the caller's IVBContainer variable.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[SpecialName]
		[DispId(0x68030026)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern RalleRix.IVBContainer get_Form();
		[DispId(0x68030026)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_Form([Out][In][MarshalAs(UnmanagedType.Interface)] ref RalleRix.IVBContainer rhs);
		/// <summary>
		/// AddDataBoundInterface must always be passed. IncludeSubMembersOnly defaults to false
		/// when omitted. The matches come back as a VBA.Collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030067)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern VBA.Collection GetControlsFromDataField([In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In] bool AddDataBoundInterface, [In][Optional, DefaultParameterValue(false)] bool IncludeSubMembersOnly);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030068)]
		public virtual extern bool FindFormAction([In][MarshalAs(UnmanagedType.BStr)] string Name);
		[DispId(0x60030069)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UpdateGrids([Optional][In][MarshalAs(UnmanagedType.Interface)] CControl RelatedControl);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003006a)]
		public virtual extern void UpdateFormActionName([In][MarshalAs(UnmanagedType.BStr)] string OldName, [In][MarshalAs(UnmanagedType.BStr)] string NewName);
		[DispId(0x6003006b)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveFormAction([In][MarshalAs(UnmanagedType.BStr)] string Name);
		[DispId(0x6003006d)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ApplyTabIndex();
		/// <summary>
		/// Every parameter of Show is optional. OpenMode defaults to fomDefault and Modal to false.
		/// The rest have no declared default, so a C# caller that omits them passes 0 for
		/// LocatorID, null for the string and interface parameters, and Type.Missing for the object
		/// Parameters.
		/// </summary>
		[DispId(0x6003007b)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Show([Optional][In][DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] EvmeVio.FormOpenModeEnum OpenMode, [Optional][DefaultParameterValue(false), In] bool Modal, [Optional, In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In][Optional] int LocatorID, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [Optional, In, MarshalAs(UnmanagedType.Interface)] CForm Parent, [Optional, In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Parameters);
		/// <summary>
		/// The CEventParams argument is passed by reference, so the caller's variable may be
		/// replaced during the call. The converted set is the return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030087)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern LormeVio.CParameters ConvertEventParamsToParams([Out][In][MarshalAs(UnmanagedType.Interface)] ref EvmeVio.CEventParams Parameters);
		/// <summary>
		/// AllowHideOnUnload is true unless the caller passes false.
		/// </summary>
		[DispId(0x6003008c)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool UnloadForm([In][Optional, DefaultParameterValue(true)] bool AllowHideOnUnload);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030092)]
		public virtual extern void RefreshFormData();
		[DispId(0x60030096)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ApplyControlDirectSecurity([In][MarshalAs(UnmanagedType.Interface)] CControl Control);
		/// <summary>
		/// Both arguments are passed by reference, so callers must supply variables, and the COM
		/// side may change either one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003009a)]
		public virtual extern void MuteUserChangeEvent([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object ControlToMute, [Out, In] ref bool State);
		/// <summary>
		/// Cancel is an optional in/out flag, so a value set by the COM side is visible to the
		/// caller after the call. IsNewRecord becomes false when omitted.
		/// </summary>
		[DispId(0x600300a0)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RaiseDataSetEvent([In] EvmeVio.DataSetEvents DataSetEvent, [Optional, In] bool IsNewRecord, [Optional, In, Out] ref bool Cancel);
		[DispId(0x600300a1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RaiseApplicationEvent([In] EvmeVio.ApplicationEventsEnum ApplicationEvent, [MarshalAs(UnmanagedType.Interface), In] LormeVio.CParameters CustomParameters);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x600300a2)]
		public virtual extern void RaiseFormEvent([In] FormEvents FormEvent);
		[DispId(0x600300a4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetCancelButtonState();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x600300a6)]
		public virtual extern void SwitchEditMode([In] FormStateEnum State);
		/// <summary>
		/// Cancel is a 16-bit in/out value that the call may change. A second QueryUnload without
		/// AllowAskToSave appears at the end of the class, so the argument count alone decides
		/// which overload a caller binds to.
		/// </summary>
		[DispId(0x600300ac)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void QueryUnload([In, Out] ref short Cancel, [Optional, DefaultParameterValue(true), In] bool AllowAskToSave);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x600300ad)]
		public virtual extern void SetDirtyState([In] bool Value);
		[DispId(0x600300af)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetValidationInfo([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataValidationError DataValidationError, [MarshalAs(UnmanagedType.BStr), In] string Message);
		[DispId(0x600300b0)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void HideDynaSense();
		/// <summary>
		/// DataValidationError travels both ways by reference, alongside the boolean result.
		/// ValidateRequired defaults to true.
		/// </summary>
		[DispId(0x600300b2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ValidateExtendedForms([In] bool Final, [Out, In, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In, Optional, DefaultParameterValue(true)] bool ValidateRequired);
		[DispId(0x600300c7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RaiseFormAdvFeatureExecute([In][MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In][MarshalAs(UnmanagedType.Interface)] LormeVio.CFormAdvFeature FormAdvFeature);
		[DispId(0x600300c8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RaiseFormAdvFeaturesCreated([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject, [In][MarshalAs(UnmanagedType.Interface)] LormeVio.CFormAdvFeatures FormAdvancedFeatures);
		/// <summary>
		/// The element is passed by reference and an element is also returned, so callers receive
		/// both a possibly replaced argument and a return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][MarshalAs(UnmanagedType.Interface), Out] ref MSXML2.IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
		/// <summary>
		/// The window handle and the message arguments are all passed as 32-bit ints, and the
		/// result is returned as an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsCustomized();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UpdateXMLContents();
		/// <summary>
		/// Both arguments are optional and passed by reference, so the COM side may fill in or
		/// replace the caller's element and document variables.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ReadAttributes([MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref MSXML2.IXMLDOMElement Element, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAttributes();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Load();
		/// <summary>
		/// CheckCatalogHash defaults to false. HashCheckSuccess is an in/out flag that starts at
		/// true when omitted and may be set by the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool LoadFromFile([In][MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(false)] bool CheckCatalogHash, [Out][Optional, In, DefaultParameterValue(true)] ref bool HashCheckSuccess);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Save();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDefaultProperties();
		/// <summary>
		/// Nothing is returned directly. The outcome arrives through the by-reference Result flag,
		/// and AllowBeep is in/out as well, so both need caller-owned variables.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CanExecuteAction([MarshalAs(UnmanagedType.Interface), In] RalleRix.IAction Action, [In] bool ForceExecutionOnNoRecord, [Out, In] ref bool AllowBeep, [Out, In] ref bool Result);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddScriptObjects([MarshalAs(UnmanagedType.Interface), In] CScriptObjects ScriptObjects);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Translate();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Terminate();
		/// <summary>
		/// This is the shorter QueryUnload overload; it takes only the in/out Cancel value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void QueryUnload([In, Out] ref short Cancel);
        /// <summary>
        /// Both events are extern, so adding or removing a handler is done by the runtime against
        /// the COM object rather than by a managed delegate field.
        /// </summary>
        public virtual extern event __CForm_FormAdvFeatureExecuteEventHandler FormAdvFeatureExecute;
        public virtual extern event __CForm_FormAdvFeaturesCreatedEventHandler FormAdvFeaturesCreated;
	}
}
