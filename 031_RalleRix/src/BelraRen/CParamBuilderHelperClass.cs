/*
 * Wraps a COM helper object whose extern methods are each bound to a dispatch ID and forwarded to
 * the COM object, so no managed state exists. The Add methods each take a different source, such
 * as actions, event parameters, sections, members or controls. Sort takes no arguments, and
 * Display returns a LormeVio.CMenuItem for an optional screen position. Nothing in these
 * declarations fixes the order in which the methods must be called.
 */
namespace BelraRen
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Constructing the class creates the registered COM class with this Guid.
	/// ClassInterfaceType.None means callers reach it only through _CParamBuilderHelper and
	/// CParamBuilderHelper.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(2), Guid("296CE633-53BA-4E39-8125-B0175BE802D9"), ComImport]
	public class CParamBuilderHelperClass : _CParamBuilderHelper, CParamBuilderHelper
	{
		/// <summary>
		/// X and Y have no declared default, so a C# caller that omits them passes 0 for each.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030003)]
		public virtual extern LormeVio.CMenuItem Display([Optional, In] int X, [Optional, In] int Y);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030004)]
		public virtual extern void Sort();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030005)]
		public virtual extern void AddDefaultVariables();
		[DispId(0x60030006)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddScriptApp();
		[DispId(0x60030007)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddDefaultFunctions();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030008)]
		public virtual extern void AddExpressionEditor();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030009)]
		public virtual extern void AddQueryEditor();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000a)]
		public virtual extern void AddFormActions([In][MarshalAs(UnmanagedType.Interface)] RalleRix.CActions FormActions);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000b)]
		public virtual extern void AddGlobalActions([In][MarshalAs(UnmanagedType.Interface)] RalleRix.CActions GlobalActions);
		/// <summary>
		/// CustomParameters is false unless the caller passes true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000c)]
		public virtual extern void AddEventParameters([MarshalAs(UnmanagedType.Interface), In] LormeVio.CParameters EventParameters, [Optional, DefaultParameterValue(false), In] bool CustomParameters);
		/// <summary>
		/// Both arguments are required. AvailableDataTypes is a value of the AvailableMembers type.
		/// </summary>
		[DispId(0x6003000d)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddSections([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections, [In] AvailableMembers AvailableDataTypes);
		/// <summary>
		/// Section is passed by reference in both directions, so the caller's variable may be
		/// replaced by the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000f)]
		public virtual extern void AddTable([MarshalAs(UnmanagedType.Interface), Out, In] ref EvmeVio.ISection Section);
		/// <summary>
		/// MenuItem and TableName are optional. MenuItem carries IDispatchConstant, so an omitted
		/// value is marshaled as an IDispatch constant rather than as a missing variant.
		/// </summary>
		[DispId(0x60030010)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddFields([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.IMembers Members, [MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] LormeVio.CMenuItem MenuItem, [Optional, In, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string TableName);
		/// <summary>
		/// DesignerObjectType must be passed alongside the controls collection.
		/// </summary>
		[DispId(0x60030011)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddControls([MarshalAs(UnmanagedType.Interface), In] CControls Controls, [In] EvmeVio.DynaObjectType DesignerObjectType);
	}
}
