/*
 * Declares a dual COM interface for an add-on object: name-keyed get and set of VARIANT values,
 * install, uninstall, activate and deactivate calls that each return a VARIANT_BOOL, and XML
 * serialization over MSXML elements. Calls go through vtable slots in declaration order, so the
 * members must keep their order.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Microsoft.CSharp;

namespace BelraRen
{
    [ComImport, Guid("8AA5D0FB-D32F-51F3-8400-DE9206FBD9D3"), TypeLibType(4304)]
    public interface _CAddon
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Struct), In] object Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetProperty([MarshalAs(UnmanagedType.BStr), In] string Name);
        /// <summary>
        /// Both arguments may be omitted; because of IDispatchConstant, an omitted InstalledAddons
        /// is passed as a null IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Install([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.IAddons InstalledAddons, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        /// <summary>
        /// Leaving out Silent passes true, not the C# default of false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Uninstall([In, Optional, DefaultParameterValue(true)] bool Silent, [Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.IProgress Progress);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Activate([In] bool AllUsers, [MarshalAs(UnmanagedType.Interface), Optional, In] EvmeVio.IAddons InstalledAddons);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Deactivate([In] bool AllUsers);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool UpdateToCurrentVersion();
        /// <summary>
        /// Element is in/out: the server may replace the caller's reference, so pass a variable and
        /// read it afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
