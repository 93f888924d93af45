/*
 * Declares a COM class that implements the member-helper interfaces and raises the
 * __CVMemberHelper event; its methods have no managed body and run through the runtime under their
 * dispatch IDs. The source interface name ends in a null character, which the attribute uses to
 * end its list of names.
 */
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[ComImport]
	[ComSourceInterfaces("ValraTro.__CVMemberHelper\0")]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("74D5066D-2BF0-4252-A793-19E7CA125AD1")]
	[TypeLibType(2)]
	public class CVMemberHelperClass : _CVMemberHelper, CVMemberHelper, __CVMemberHelper_Event
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern IMember CreateVirtualMemberWithSource([In][Out][MarshalAs(UnmanagedType.Interface)] ref CSectionEvents SectionEvents, [In][Out][MarshalAs(UnmanagedType.Interface)] ref IMember Source, [In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In] VirtualMemberType MemberType);

		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Release();

		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void ClearMemberCache([In] bool CurrentOnly = false);
        /// <summary>
        /// Handlers get Lcid by reference, so a value assigned there goes back to the COM object
        /// that raised the event.
        /// </summary>
        public virtual extern event __CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler RetrieveLcidForDescriptionXml;
	}
}
