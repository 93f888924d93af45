/*
 * Declares runtime-callable wrappers for a set of COM coclasses, each bound by its Guid, so that
 * constructing one with new makes the CLR create the registered COM object and route every extern
 * member to it. Every class has the same four members: XMLSerialize and XMLDeserialize from
 * LormeVio._IXMLSerializable, and Execute and ShowEditor from RalleRix._IAction, so callers can
 * hold any of them through those two interfaces. Some classes also expose EvmeVio._IContext or
 * EvmeVio._IObject. No managed logic lives here: results, state and failures all come from the COM
 * objects, and failing HRESULTs reach callers as exceptions because no member uses PreserveSig.
 */
namespace GarnoVo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so this object's members are
    /// reached only through the interfaces it lists. FCanCreate marks the coclass as creatable.
    /// Unlike most classes here, it also implements EvmeVio._IContext.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("F0A199B9-C5AB-484C-99D2-F079370DA397")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CBatchImportClass : _CBatchImport, CBatchImport, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
        /// <summary>
        /// The element is passed by reference in both directions, so the caller must pass a
        /// variable, and the COM side may replace what that variable points to. The returned
        /// element is marshalled separately as an interface pointer and need not be the same
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Because Element is in/out, the caller's variable can refer to a different element after
        /// the call. Callers should read it again rather than relying on a copy taken beforehand.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Properties goes across as a plain interface pointer and is not changed by reference. The
        /// boolean result comes directly from the COM method; this wrapper neither checks nor
        /// changes it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Optional with DefaultParameterValue(false) lets callers omit AutoCompleted, in which
        /// case false is sent in. Omitting Properties sends a dispatch wrapper that holds null,
        /// because of IDispatchConstant. When AutoCompleted is passed, the caller's variable holds
        /// whatever the COM side wrote back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// A creatable wrapper that implements only the two interfaces shared by every class here, with
    /// no extra EvmeVio interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("5186FFE2-7C34-4379-A864-0E3E69F120B5")]
    [ComImport]
    public class CBrowseForValueClass : _CBrowseForValue, CBrowseForValue, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// This has the same in/out element contract as the other XMLSerialize members. If this
        /// signature changed, it would no longer match the interface member it implements.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Deserialization can swap the caller's element reference, just as in the other wrappers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Returns the COM object's boolean outcome without change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// The omitted-argument behaviour matches the other ShowEditor members: AutoCompleted
        /// defaults to false, and Properties defaults to a null dispatch wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// This is one more wrapper limited to the serialization and action interfaces. Its CLSID
    /// decides which COM object new creates.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("F07321C0-D4E6-45D4-AED9-906D819F1D50")]
    public class CCancelClass : _CCancel, CCancel, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The ref element needs an assignable variable, so a property or expression cannot be
        /// passed directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// On return, the caller's element variable may point somewhere new.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Any COM failure here is raised as an exception rather than returned as false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Both parameters may be left out, as in the other ShowEditor members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// A creatable wrapper exposing only the two shared interfaces.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("A400E2F7-5BA4-4C4F-B7E9-E45CC0B891AE")]
    public class CChangeClass : _CChange, CChange, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The result and the in/out element are separate values, and both come from the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The same in/out contract as the other XMLDeserialize members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The properties interface is passed in only. The boolean result is passed straight
        /// through.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// An omitted AutoCompleted sends false, and an omitted Properties sends a null dispatch
        /// wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// A wrapper for another coclass that has only the shared serialization and action interfaces.
    /// </summary>
    [Guid("87E4AC2B-19E9-4042-B60C-D96F46A1752B")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CCloseFormClass : _CCloseForm, CCloseForm, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The extern InternalCall body means the runtime forwards this call to the COM object's
        /// own implementation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The caller's element variable may be replaced during the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The result comes from the COM object unchanged, and failures surface as exceptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Same optional-parameter behaviour as the other ShowEditor members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// Creatable through its Guid. It exposes only the two interfaces common to every class here.
    /// </summary>
    [Guid("A6E1C064-40F9-42B1-9846-48C602CE5828")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CComboDataSourceClass : _CComboDataSource, CComboDataSource, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The element is passed both ways by reference. The return value is a separately
        /// marshalled interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// As elsewhere, the element reference can change during the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The properties interface is passed in only, and the result is passed through.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Omitted arguments default as in the other ShowEditor members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// The last wrapper that has only the shared pair of interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("44D65336-E648-4DE0-8F6F-63D72EAB6770")]
    public class CCounterClass : _CCounter, CCounter, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The in/out element contract is identical to the other XMLSerialize members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The caller must pass an assignable variable, which the COM side may overwrite.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The boolean result is forwarded as is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Both parameters are optional, with the same defaults as the other ShowEditor members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// Wrapper for the toolbar button creation COM class. It also implements EvmeVio._IObject, so
    /// it can be handed wherever that interface is expected.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("212FBD06-0B19-41A4-940B-163FE01F9C17")]
    public class CCreateCoolbarButtonClass : _CCreateCoolbarButton, CCreateCoolbarButton, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IObject
    {
        /// <summary>
        /// Reached through LormeVio._IXMLSerializable as well as through EvmeVio._IObject consumers
        /// that cast to it. The in/out element works as in the other wrappers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The element variable may be replaced by the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The result comes straight from the COM object, and failures are thrown rather than
        /// returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// An omitted AutoCompleted sends false, and an omitted Properties sends a null dispatch
        /// wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// Wrapper for the record create/update COM class. Like batch import and delete, it also
    /// implements EvmeVio._IContext.
    /// </summary>
    [Guid("8174885F-FFA8-4687-A579-A794F32A9E5C")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CCreateUpdateRecordClass : _CCreateUpdateRecord, CCreateUpdateRecord, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
        /// <summary>
        /// Serialization works here as it does for the other wrappers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The caller's element reference may change during the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Properties is passed in only, and the boolean outcome is forwarded unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Same optional-argument defaults as the other ShowEditor members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }

    /// <summary>
    /// Wrapper for the delete COM class, which also implements EvmeVio._IContext. The Guid must
    /// match the registered coclass.
    /// </summary>
    [Guid("E3BC3896-F835-4F9B-A305-812AA4219DBB")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDeleteClass : _CDelete, CDelete, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
        /// <summary>
        /// The element is passed in and out by reference, and the returned element is marshalled
        /// separately.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// After the call, the caller should reread its element variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The COM result is passed through, and failing HRESULTs become exceptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// Both parameters may be omitted. AutoCompleted then defaults to false, and Properties to
        /// a null dispatch wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }
}
