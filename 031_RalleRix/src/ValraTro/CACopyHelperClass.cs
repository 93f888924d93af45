/*
 * Exposes an unmanaged COM helper to .NET for copy workflows. It answers permission questions
 * about sections, forms and records, looks up display and reference strings, shows a report, reads
 * accountant contact details and runs validation. ComImport with the GUID below means that
 * creating this class creates that COM object. Every extern InternalCall body is supplied by the
 * runtime, which forwards the call to the COM object. The managed class holds no state of its own.
 * Strings cross as BSTR, and sections and members cross as COM interface pointers.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	/// <summary>
	/// The GUID is the COM class ID used to create the object. ClassInterfaceType.None means no
	/// class interface is generated, so calls reach the object through _CACopyHelper and
	/// CACopyHelper.
	/// </summary>
	[Guid("5611FDCB-4A56-4E22-B819-C4B0701A0ABE")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class CACopyHelperClass : _CACopyHelper, CACopyHelper
	{
        /// <summary>
        /// The feature name goes across as a BSTR, and the boolean is whatever the COM object
        /// answers; no check happens on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool IsFeatureLicensed([In, MarshalAs(UnmanagedType.BStr)] string ACFeatureParamName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern bool IsPostOriginalTimeStampRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern bool CanShowForm([In, MarshalAs(UnmanagedType.BStr)] string FormID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern bool CanAddRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern bool CanUpdateRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern bool CanUpdateOriginalRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public virtual extern bool CanDeleteRecord([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] SyraLia.PhoenixFormType FormType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        public virtual extern bool AskActivateUnmanagedChange();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809356)]
        public virtual extern string GetSectionDisplayIDName([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809357)]
        public virtual extern string GetACRefIDValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        /// <summary>
        /// The dispatch IDs skip 1610809358 here. They must stay exactly as declared so late-bound
        /// calls keep matching the COM object, so renumbering to close the gap would break that
        /// match.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        public virtual extern void ShowReport([In] bool IsImport);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809360)]
        public virtual extern string GetAccountantEmail();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809361)]
        public virtual extern string GetAccountantName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        public virtual extern bool CheckSendEmailToAccountant();
        /// <summary>
        /// Cancel and DataValidationError are in/out by reference. The caller's values are sent in,
        /// and whatever the COM side writes replaces them, so read both after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        public virtual extern void HandleValidate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool Final, [In, Out] ref bool Cancel, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
	}
}
