/*
 * Wraps a COM module object as a managed class whose members are all extern, so each property read
 * and method call is forwarded to the COM object. The one object offers loading from an XML
 * string, showing, XML serialization and read-only identity properties. No state is kept on the
 * managed side.
 */
namespace BelraRen
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Constructing the class creates the registered COM class for this Guid, and no class
	/// interface is generated. Unlike the form wrapper, no event source interface is declared, so
	/// this class exposes no events.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), Guid("33E1D0F5-B27F-4481-BE95-4AEDAE17B0E9"), ComImport, TypeLibType(2)]
	public class CModuleClass : _CModule, CModule, RalleRix._IModule, LormeVio._IXMLSerializable
	{
		public virtual extern bool Hidden { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		public virtual extern global::RalleRix.CMenuLocations MenuLocations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// ObjectType and XML are required. Document is an optional in/out reference, so a passed
		/// variable may come back holding a document. OpenModeParams is passed in only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Load([In] EvmeVio.DynaObjectType ObjectType, [MarshalAs(UnmanagedType.BStr), In] string XML, [Out, Optional, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document, [Optional, In, MarshalAs(UnmanagedType.Interface)] SysaFen.CRecordset OpenModeParams);
		/// <summary>
		/// Modal is required and takes a VB form-show constant. Criterias, Section and Properties
		/// may be omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Show([In] VBRUN.FormShowConstants Modal, [MarshalAs(UnmanagedType.BStr), In, Optional] string Criterias, [Optional, In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.CProperties Properties);
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref MSXML2.IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([Out, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element);
        public virtual extern string ID { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.DynaObjectType ObjectType { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataObjectKey { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
	}
}
