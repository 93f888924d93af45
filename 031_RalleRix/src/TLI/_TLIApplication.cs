/*
 * Declares the managed view of a COM interface, so .NET code can call a native object that loads
 * type-library information and invokes members on IDispatch objects. Because the interface is
 * marked ComImport, each call goes straight to the native object's vtable, so the order of the
 * declarations must stay as it is. Strings cross as BSTRs, Struct-marshalled objects cross as
 * VARIANTs, and argument lists cross as SAFEARRAYs of VARIANT.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    /// <summary>
    /// The Guid is the interface ID that the runtime asks the COM object for when casting to this
    /// type, so it must not change.
    /// </summary>
    [Guid("8B21775D-717D-11CE-AB5B-D41203C10000")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _TLIApplication
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [TypeLibFunc(64)]
        TLIApplication Me();

        /// <summary>
        /// This method is never meant to be called, but it must stay because it fills a vtable slot
        /// and keeps every later method at its native position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743809)]
        [TypeLibFunc(65)]
        void _placeholder_destructor();

        /// <summary>
        /// The file name is passed as a BSTR and the result comes back as a COM interface wrapped
        /// as TypeLibInfo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743810)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeLibInfo TypeLibInfoFromFile([MarshalAs(UnmanagedType.BStr)] [In] string FileName);

        /// <summary>
        /// The argument is marshalled as IDispatch, so the object passed must expose that
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743811)]
        [return: MarshalAs(UnmanagedType.Interface)]
        InterfaceInfo InterfaceInfoFromObject([MarshalAs(UnmanagedType.IDispatch)] [In] object Object);

        /// <summary>
        /// The argument array is passed by reference as a SAFEARRAY of VARIANT, so the native side
        /// can write changed values back into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743816)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object InvokeHook([MarshalAs(UnmanagedType.IDispatch)] [In] object Object, [MarshalAs(UnmanagedType.Struct)] [In] object NameOrID, [In] InvokeKinds InvokeKind, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] [In] ref object[] ReverseArgList);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743817)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object InvokeHookArray([MarshalAs(UnmanagedType.IDispatch)] [In] object Object, [MarshalAs(UnmanagedType.Struct)] [In] object NameOrID, [In] InvokeKinds InvokeKind, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] [In] ref object[] ReverseArgList);

        /// <summary>
        /// Same parameters as InvokeHook, but with no return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743818)]
        void InvokeHookSub([MarshalAs(UnmanagedType.IDispatch)] [In] object Object, [MarshalAs(UnmanagedType.Struct)] [In] object NameOrID, [In] InvokeKinds InvokeKind, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] [In] ref object[] ReverseArgList);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743819)]
        void InvokeHookArraySub([MarshalAs(UnmanagedType.IDispatch)] [In] object Object, [MarshalAs(UnmanagedType.Struct)] [In] object NameOrID, [In] InvokeKinds InvokeKind, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] [In] ref object[] ReverseArgList);

        /// <summary>
        /// Takes IUnknown rather than IDispatch, so it accepts objects that do not support late
        /// binding.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743820)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeInfo ClassInfoFromObject([MarshalAs(UnmanagedType.IUnknown)] [In] object Object);

        /// <summary>
        /// Returns the dispatch ID as a plain int for the name given on the IDispatch object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743821)]
        int InvokeID([MarshalAs(UnmanagedType.IDispatch)] [In] object Object, [MarshalAs(UnmanagedType.BStr)] [In] string Name);

        /// <summary>
        /// The raw ITypeInfo pointer is passed as IUnknown and comes back wrapped as a TypeInfo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(64)]
        [DispId(1610743824)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeInfo TypeInfoFromITypeInfo([MarshalAs(UnmanagedType.IUnknown)] [In] object ptinfo);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(64)]
        [DispId(1610743825)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeLibInfo TypeLibInfoFromITypeLib([MarshalAs(UnmanagedType.IUnknown)] [In] object pITypeLib);

        /// <summary>
        /// The version numbers are 16-bit shorts and the locale is a 32-bit LCID, matching the
        /// native signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743826)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeLibInfo TypeLibInfoFromRegistry([MarshalAs(UnmanagedType.BStr)] [In] string TypeLibGuid, [In] short MajorVersion, [In] short MinorVersion, [In] int LCID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743827)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TypeInfo TypeInfoFromRecordVariant([MarshalAs(UnmanagedType.Struct)] [In] ref object RecordVariant);

        /// <summary>
        /// This getter, let_RecordField and set_RecordField share one DispId, which makes them the
        /// get, let and set accessors of one indexed property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1610743828)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_RecordField([MarshalAs(UnmanagedType.Struct)] [In] [Out] ref object RecordVariant, [MarshalAs(UnmanagedType.BStr)] [In] ref string FieldName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1610743828)]
        void let_RecordField([MarshalAs(UnmanagedType.Struct)] [In] [Out] ref object RecordVariant, [MarshalAs(UnmanagedType.BStr)] [In] ref string FieldName, [MarshalAs(UnmanagedType.Struct)] [In] ref object retVal);

        /// <summary>
        /// Has the same signature as let_RecordField and differs only in which property accessor it
        /// fills.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1610743828)]
        void set_RecordField([MarshalAs(UnmanagedType.Struct)] [In] [Out] ref object RecordVariant, [MarshalAs(UnmanagedType.BStr)] [In] ref string FieldName, [MarshalAs(UnmanagedType.Struct)] [In] ref object retVal);
    }
}
