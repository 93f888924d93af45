/*
 * Declares managed COM-import classes for three COM coclasses: an attribute collection, a
 * condition collection and a control. Every method is extern with InternalCall and has no managed
 * body, so the runtime forwards each call to the COM object created from the class's Guid. The
 * marshaling attributes decide how strings, interface pointers, VARIANTs and enumerators cross
 * that boundary. All three classes serialize through XMLSerialize and XMLDeserialize, which take
 * an MSXML DOM element, and any state lives in the COM objects rather than in these wrappers.
 */
namespace BelraRen
{
    using System;
    using System.CodeDom.Compiler;
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using EvmeVio;
    using LormeVio;
    using MSXML2;
    using Win;

    /// <summary>
    /// ClassInterface 0 means no class interface is generated, so callers reach members through the
    /// listed interfaces. TypeLibType 2 is the creatable flag, so constructing this class activates
    /// the COM class registered under the Guid.
    /// </summary>
    [ComImport, Guid("B4A14A21-9C00-4969-ABDC-7C19E356D4A1"), TypeLibType((short) 2), ClassInterface((short) 0)]
    public class CAttributesClass : _CAttributes, CAttributes, _IXMLSerializable, IEnumerable
    {
        /// <summary>
        /// The [In, Out] ref lets the COM side replace the InterfaceInfo reference, and the
        /// caller's variable then holds whatever object it returned.
        /// </summary>
        [DispId(1610809352), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromInterface([In, Out, MarshalAs(UnmanagedType.Interface)] ref TLI.InterfaceInfo Interface);
        /// <summary>
        /// TypeLibFunc 0x40 hides the member, and DispId -4 is DISPID_NEWENUM, the standard id for
        /// a collection's enumerator. The custom marshaler wraps the returned IEnumVARIANT as an
        /// IEnumerator, so a foreach over this class walks the COM collection.
        /// </summary>
        [TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// The element is passed by ref, so the callee may swap the reference as well as read from
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// Takes an element by ref and returns an element, and both cross as COM interface
        /// pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// The attribute is passed by value as an interface pointer, unlike the condition
        /// collection's Add, which takes its item by ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CAttribute Item);
        /// <summary>
        /// Both name and value are marshaled as BSTRs, so a null string crosses as a null BSTR.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAttribute([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CAttribute CreateAttribute([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value, [In] bool ReadOnly);
        /// <summary>
        /// Default is marked Optional, so COM-aware callers may leave it out.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAttribute([In, MarshalAs(UnmanagedType.BStr)] string Name, [Optional, In, MarshalAs(UnmanagedType.BStr)] string Default);
    }
}

namespace BelraRen
{
    using System;
    using System.CodeDom.Compiler;
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using EvmeVio;
    using LormeVio;
    using MSXML2;
    using Win;

    /// <summary>
    /// Exposes the same XML and enumeration members as the attribute collection and adds _IContext
    /// plus condition evaluation.
    /// </summary>
    [ComImport, ClassInterface((short) 0), TypeLibType((short) 2), Guid("5F174004-254B-46C2-8692-D34B95EE65EC")]
    public class CConditionsClass : _CConditions, CConditions, _IContext, _IXMLSerializable, IEnumerable
    {
        /// <summary>
        /// As with the attribute collection, the hidden DISPID_NEWENUM member combined with the
        /// enumerator marshaler is what makes foreach work here.
        /// </summary>
        [DispId(-4), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// Index is an object marshaled as a VARIANT (UnmanagedType.Struct), so the COM side
        /// receives whatever variant type the caller passes, such as an int or a string.
        /// </summary>
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// The condition goes in by [In, Out] ref, so the caller's variable may come back pointing
        /// at a different object.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref ICondition Condition);
        /// <summary>
        /// The two optional parameters carry IDispatchConstant, so an omitted argument is sent as
        /// an IDispatch-typed default rather than a missing VARIANT. The result comes back as an
        /// EvaluationResultEnum value.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern EvaluationResultEnum Evaluate([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IDesignerObject DesignerObject, [Optional, In, Out, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref CProperties Properties, [Optional, In, Out, IDispatchConstant, MarshalAs(UnmanagedType.IDispatch)] ref object BusinessObject);
    }
}

namespace BelraRen
{
    using System;
    using System.CodeDom.Compiler;
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using VelviDex;
    using RalleRix;
    using EvmeVio;
    using EvlaRio;
    using LormeVio;
    using MSXML2;
    using olelib;
    using Win;

    /// <summary>
    /// Besides the control members, this class implements IPropertyBagWrapperCallback through Read
    /// and Write and the event listener interface through RaiseCustomEvent.
    /// </summary>
    [ComImport, Guid("39417709-63D7-48E9-B48F-BF071470B56F"), TypeLibType((short) 2), ClassInterface((short) 0)]
    public class CControlClass : _CControl, CControl, _IEventListener, IPropertyBagWrapperCallback, _IXMLSerializable
    {
        [DispId(0x60030059), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [DispId(0x6003005a), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Resize([In] int HeightDiff, [In] int WidthDiff, [In] double HeightFactor, [In] double WidthFactor);
        [DispId(0x6003005b), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
        /// <summary>
        /// EventParams is optional and travels as an IDispatch by ref, so the handler may replace
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseCustomEvent([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Out, MarshalAs(UnmanagedType.IDispatch), Optional] ref object EventParams);
        /// <summary>
        /// The return is marked UnmanagedType.Error, so the HRESULT comes back as a plain int and a
        /// failure does not throw. The property name is passed as a raw int value, not as a
        /// marshaled string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Error)]
        public virtual extern int Read([In] int pszPropName, [In, MarshalAs(UnmanagedType.Struct), Out] ref object pVar);
        /// <summary>
        /// This follows the same convention as Read: the HRESULT is returned as an int, and the
        /// value crosses as a VARIANT by ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Error)]
        public virtual extern int Write([In] int pszPropName, [In, MarshalAs(UnmanagedType.Struct)] ref object pVar);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// This and the other Get*Interface methods hand back a COM interface pointer wrapped in a
        /// runtime callable wrapper.
        /// </summary>
        [DispId(0x6003004a), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IControlEvents GetControlEventsInterface();
        [DispId(0x60030058), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateFormActionName([In, MarshalAs(UnmanagedType.BStr)] string OldName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [DispId(0x6003004b), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFadeFX GetFadeFXInterface();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030049)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IValidateData GetValidateInterface();
        /// <summary>
        /// The value is marshaled as an IDispatch pointer, so the object passed must be exposable
        /// to COM through IDispatch.
        /// </summary>
        [DispId(0x60030024), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AttachControl([In, MarshalAs(UnmanagedType.IDispatch)] object Value);
        /// <summary>
        /// The UUID struct is passed by [In, Out] ref, so the callee may write into the caller's
        /// copy.
        /// </summary>
        [DispId(0x6003003d), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CLSIDToString([In, Out] ref olelib.UUID CLSID);
        [DispId(0x60030046), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISectionInfo GetSectionInfoInterface();
        [DispId(0x60030057), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool FindFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(0x60030055), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Translate();
        /// <summary>
        /// This getter shares DispId 0x6803000b with set_ExtendedProperties, and SpecialName marks
        /// the pair as accessors for one COM property.
        /// </summary>
        [DispId(0x6803000b), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CExtendedCtrlProps get_ExtendedProperties();
        /// <summary>
        /// This setter pairs with get_Events on DispId 0x6803000d and receives the collection by
        /// ref.
        /// </summary>
        [DispId(0x6803000d), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_Events([In, Out, MarshalAs(UnmanagedType.Interface)] ref CEvents p0);
        [DispId(0x6003002b), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool MemberExists([In, MarshalAs(UnmanagedType.BStr)] string Member);
        /// <summary>
        /// This setter pairs with get_DragHandler on DispId 0x68030014.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030014)]
        public virtual extern void set_DragHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IDragHandler p0);
        [DispId(0x6003004c), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool HasCustomPropertyPage();
        [DispId(0x6003004d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool HasPropertyPage();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030051)]
        public virtual extern bool CanTanslateProperty([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// ParentHandle is a window handle passed as a 32-bit int, and Caption crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004e)]
        public virtual extern bool ShowPropertyPage([In] int ParentHandle, [In, MarshalAs(UnmanagedType.BStr)] string Caption);
        [DispId(0x60030045), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataBound GetDataBoundInterface();
        [DispId(0x60030047), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISecurity GetSecurityInterface();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030048)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataSetEventsListener GetDataSetEventsListenerInterface();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030014)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern _IDragHandler get_DragHandler();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
        public virtual extern bool SupportsTabStop();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x6803000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CEvents get_Events();
        /// <summary>
        /// Index defaults to an empty string sent as a VARIANT, LCID defaults to empty and
        /// PerformTranslation to false, so a call with only name and value uses all three defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030052)]
        public virtual extern void SetPropertyValue([In, MarshalAs(UnmanagedType.BStr)] string PropertyName, [In, MarshalAs(UnmanagedType.BStr)] string Value, [In, MarshalAs(UnmanagedType.Struct), Optional, DefaultParameterValue("")] object Index, [In, MarshalAs(UnmanagedType.BStr)] string LCID = "", [In] bool PerformTranslation = false);
        /// <summary>
        /// This setter pairs with get_ExtendedProperties and takes the object by ref.
        /// </summary>
        [DispId(0x6803000b), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_ExtendedProperties([In, Out, MarshalAs(UnmanagedType.Interface)] ref CExtendedCtrlProps p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030053)]
        public virtual extern bool IsCaptionTranslated();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030023)]
        public virtual extern void ReloadControl();
        /// <summary>
        /// The RECT struct is returned by value, and ToScreen is the only input.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002a)]
        public virtual extern Win.RECT GetControlRect([In] bool ToScreen);
    }
}
