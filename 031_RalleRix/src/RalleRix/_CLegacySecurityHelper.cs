/*
 * Declares a COM interface of security helpers: progress reporting, reading permission attributes
 * from XML, building permission dictionaries for users, filling a user's NT groups, and cleaning
 * up user and role collections. Each member carries an explicit DispId, so late-bound callers
 * reach it by that number while early-bound calls go through the vtable in declaration order.
 * Results come back as bools, strings, Scripting.Dictionary objects or through reference
 * parameters the COM side may overwrite.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComImport, Guid("43331A0B-52DF-568B-86D3-FF9B43E14F71"), TypeLibType(4304)]
    public interface _CLegacySecurityHelper
    {
        /// <summary>
        /// Progress and Status are both in-out, so the call can replace the caller's progress
        /// object and rewrite the status text. ProgressMaxCount is passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        bool InitProgress(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress,
                        [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Status,
                        [In()] int ProgressMaxCount);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        bool IncrementProgress([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Returns a bool and fills PermissionGUID, Access and the optional UserGUID through
        /// references, so the caller reads those outputs from its own variables after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        bool GetPermissionAttributesFromXML(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element,
                        [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string PermissionGUID,
                        [In()] [Out()] ref AccessValueEnum Access,
                        [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string UserGUID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string PropNameToHex([In()] [MarshalAs(UnmanagedType.BStr)] string PropName);
        /// <summary>
        /// Properties is in-out, so the COM side may replace the caller's node list as well as
        /// return a Scripting.Dictionary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Scripting.Dictionary GetCoolBarControlProperties([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMNodeList Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Scripting.Dictionary GetSystemPermissions();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        void FillNTGroupsFromSID([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUser User);
        /// <summary>
        /// PermissionType and SecurableObjectType are required. DesignerObjectGUID, SectionName and
        /// MemberType are optional, and Permissions and Users are passed by reference in both
        /// directions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Scripting.Dictionary BuildUserPermissions(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMNode Permissions,
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUsers Users,
                        [In()] PermissionTypeEnum PermissionType,
                        [In()] EvmeVio.SecurableObjectTypeEnum SecurableObjectType,
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string DesignerObjectGUID,
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string SectionName,
                        [In()] [Optional()] short MemberType);
        /// <summary>
        /// Both collections are passed by reference in and out, so the caller's variables may point
        /// to different objects after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        void CleanupCollections(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUsers Users,
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CRoles NTRoles);
    }
}
