/*
 * Binds two COM classes into .NET: CEventClass, and CEventsClass, a collection that takes CEvent
 * objects through Add. Both are COM-imported classes whose extern InternalCall members the runtime
 * forwards to the COM object, so no method body runs in .NET. CEventsClass also raises
 * RaisingEvent and CanExecuteAction from its __CEvents source interface, and both classes
 * serialize to and from an MSXML element.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so COM clients reach these members
    /// only through the listed interfaces; FCanCreate marks the class creatable.
    /// </summary>
    [Guid("3412EF27-7283-4667-A6B8-9FBC89CDD2B7"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CEventClass : _CEvent, CEvent, LormeVio._IXMLSerializable
    {
        /// <summary>
        /// EventParams and CustomParams are passed in and out by reference, so the COM side can
        /// replace them and the caller sees the new objects; all three trailing parameters may be
        /// omitted, and ForceExecutionOnNoRecord then defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)] // 0x60020006
        public virtual extern void Raise([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object EventParams, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CParameters CustomParams, [In, Optional, DefaultParameterValue(false)] bool ForceExecutionOnNoRecord);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)] // 0x60020007
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CEvent Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)] // 0x60020008
        public virtual extern bool FindFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)] // 0x60020009
        public virtual extern void UpdateFormActionName([In, MarshalAs(UnmanagedType.BStr)] string OldName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)] // 0x6002000A
        public virtual extern void RemoveFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Element goes in and out by reference, so the callee may replace the caller's element as
        /// well as return one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Actions has only a getter: callers get the VBA.Collection but cannot assign a new one.
        /// </summary>
        public virtual extern VBA.Collection Actions { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// ComSourceInterfaces names __CEvents as the outgoing interface, with the trailing \0 ending
    /// the list; this is what lets the runtime wire the two .NET events below to the COM object.
    /// </summary>
    [Guid("BA456657-DEBE-4FAB-8F6C-42F6526D615E"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("RalleRix.__CEvents\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CEventsClass : _CEvents, CEvents, __CEvents_Event, LormeVio._IXMLSerializable, IEnumerable
    {
        /// <summary>
        /// DISPID -4 is the standard new-enumerator id; the custom marshaler turns the COM
        /// IEnumVARIANT into an IEnumerator, so foreach works over the collection.
        /// </summary>
        [DispId(-4)] // 0xFFFFFFFC
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)] // 0x60020005
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CEvent NewEvent);
        /// <summary>
        /// Remove and DoExist look events up by name, while Add takes the CEvent object itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)] // 0x60020006
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.BStr)] string EventName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)] // 0x60020007
        public virtual extern bool DoExist([In, MarshalAs(UnmanagedType.BStr)] string EventName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)] // 0x60020008
        public virtual extern bool HasActions();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)] // 0x6002000B
        public virtual extern void Terminate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Adding a handler subscribes through __CEvents_Event to the __CEvents source, and the
        /// handler runs when the COM object fires the event.
        /// </summary>
        public virtual extern event __CEvents_RaisingEventEventHandler RaisingEvent;
        public virtual extern event __CEvents_CanExecuteActionEventHandler CanExecuteAction;
    }
}
