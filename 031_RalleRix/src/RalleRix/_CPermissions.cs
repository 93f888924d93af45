/*
 * Declares the COM collection interface for permission objects. It supports indexed reads,
 * enumeration, adding items and removing them by index, and setting one access value keyed by two
 * GUID strings. It can also clone the collection, optionally for a single user, and round-trip it
 * through an MSXML element.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace RalleRix
{
    [ComImport, Guid("4F8B5674-8FD4-562A-837C-38242101E786"), TypeLibType(4304)]
    public interface _CPermissions
    {
        /// <summary>
        /// SpecialName plus the get_ prefix make this the accessor of an ItemByIndex property
        /// rather than a plain method.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvmeVio.IPermission get_ItemByIndex([In] int Index);
        /// <summary>
        /// Restricted hides this from scripting clients. C# foreach still works on the interface
        /// because it exposes a public GetEnumerator.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add([MarshalAs(UnmanagedType.Interface), In] EvmeVio.IPermission Permission);
        /// <summary>
        /// Items are removed by integer index, not by permission object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In] int Index);
        /// <summary>
        /// Both GUIDs are marshaled as BSTR strings, so callers pass them in text form.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SetPermission([MarshalAs(UnmanagedType.BStr), In] string PermissionGUID, [MarshalAs(UnmanagedType.BStr), In] string UserGUID, [In] EvmeVio.AccessValueEnum Access);
        /// <summary>
        /// UserGUID is flagged Optional in the COM signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvmeVio.IPermissions GetClone([MarshalAs(UnmanagedType.BStr), In, Optional] string UserGUID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
