/*
 * Declares a COM class, dispatchable through IDispatch, that presents one object under many
 * interfaces: script, expression, expression condition, condition, action, global event, XML
 * serialization and context. Every member is extern and runs in the COM component. The Evaluate
 * and ShowEditor overloads differ in parameters or return type. The two that clash with a public
 * member's signature are implemented explicitly.
 */
namespace GarnoVo
{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using BelraRen;
	using RalleRix;
	using EvmeVio;
	using LormeVio;
	using MSXML2;

	[ClassInterface(ClassInterfaceType.None), Guid("AB6594F6-1672-43EA-973B-FF17FF683BF7"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public class CScriptClass : _CScript, CScript, _IActionGlobalEvent, _IExpression, _IExpressionCondition, _IAction, _ICondition, _IXMLSerializable, _IContext
	{
		[DispId(0x60030023), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UpdateVersion();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030024)]
		public virtual extern bool ValidateScript([MarshalAs(UnmanagedType.BStr), In] string Script, [In] bool Run = false);
		/// <summary>
		/// Message is passed in and copied back, so the caller receives the component's text in the
		/// same variable.
		/// </summary>
		[DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ValidateScriptSilent([MarshalAs(UnmanagedType.BStr), In] string Script, [Out, In, MarshalAs(UnmanagedType.BStr)] ref string Message);
		/// <summary>
		/// Section and Sections are optional here, unlike the overload that takes only those two.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002b)]
		public virtual extern bool ShowEditor([In] ScriptMode Mode, [In, MarshalAs(UnmanagedType.Interface)] CProperties Properties, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] ISection Section, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] ISections Sections);
		/// <summary>
		/// The VARIANT result arrives as object. C# cannot overload on return type alone, so the
		/// _IExpressionCondition Evaluate with the same parameter must be explicit.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object Evaluate([In, MarshalAs(UnmanagedType.Interface)] ISection Section);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([MarshalAs(UnmanagedType.Interface), In] ISection Section, [MarshalAs(UnmanagedType.Interface), In] ISections Sections);
		/// <summary>
		/// Reached only through a reference typed as _IExpressionCondition. A call on CScriptClass
		/// itself binds to the object-returning Evaluate.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern EvmeVio.EvaluationResultEnum _IExpressionCondition.Evaluate([MarshalAs(UnmanagedType.Interface), In] ISection Section);
		/// <summary>
		/// Same signature as the public ShowEditor above, so it is explicit too. The static type of
		/// the reference decides which one runs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool _IExpressionCondition.ShowEditor([MarshalAs(UnmanagedType.Interface), In] ISection Section, [MarshalAs(UnmanagedType.Interface), In] ISections Sections);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
		/// <summary>
		/// AutoCompleted defaults to false and is copied back after the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([Optional, In, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] CProperties Properties);
		/// <summary>
		/// This Evaluate returns BelraRen's EvaluationResultEnum, a different type from the
		/// EvmeVio enum of the same name. Both are written fully qualified to avoid ambiguity.
		/// DesignerObject and Properties are by-ref, so the callee may replace them.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern BelraRen.EvaluationResultEnum Evaluate([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IDesignerObject DesignerObject, [In, Out, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties, [Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface), In] ISection Section);
		/// <summary>
		/// Properties is by reference and optional, so the component may hand back a different
		/// properties object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([In, Out, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);
		/// <summary>
		/// Element goes in and out by reference, and an element is also returned.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
		/// <summary>
		/// Both accessors are extern, so Script is stored and read in the component, not in a field
		/// of this class.
		/// </summary>
		public virtual extern string Script { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
		public virtual extern object ReturnValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
	}
}
