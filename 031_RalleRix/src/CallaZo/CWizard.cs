/*
 * Declares managed views of COM classes for a page-based wizard, so managed code can call a
 * wizard, its host and its pages. Every method is extern inside a ComImport class, so calls are
 * forwarded to the COM object and no body exists here. The classes connect through their
 * signatures. CWizardClass.Display receives an IWizardHost and a page ProgID and assembly.
 * IWizardHostClass.Display receives a _IWizardHostCallBack. CreatePage builds a page from a ProgID
 * and assembly pair, and IWizardPageClass.GetNextPage writes such a pair back through ref strings.
 */
namespace CallaZo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Of the classes here, only this one carries FCanCreate. ClassInterfaceType.None means callers
    /// reach its members through the listed interfaces, which cover both the wizard commands and
    /// the host callbacks, rather than through a generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("59DB7553-0389-47EF-A6A1-60E834F3F8EB"), ComImport]
    public class CWizardClass : _CWizard, CWizard, _IWizard, _IWizardHostCallBack
    {
        /// <summary>
        /// Returns a VARIANT_BOOL. Omitted page strings default to empty, and IDispatchConstant
        /// makes an omitted WizardSources or Properties arrive as a null dispatch reference.
        /// WizardHost, WizardSources and Properties are by ref, so the callee may replace the
        /// references the caller holds.
        /// </summary>
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        public virtual extern bool Display([In, Out, MarshalAs(UnmanagedType.Interface)] ref IWizardHost WizardHost, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string WizardPageProgID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string WizardPageAssembly, [In, MarshalAs(UnmanagedType.Interface), Optional, IDispatchConstant, Out] ref VBA.Collection WizardSources, [In, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface), Out] ref LormeVio.CProperties Properties);
        public virtual extern void Refresh([In] bool IsValid);
        public virtual extern void Cancel();
        public virtual extern void MoveNext();
        public virtual extern void MovePrevious();
        public virtual extern void Finish();
        /// <summary>
        /// ButtonClick receives the PageChangeEnum button and can write blnCanFinish back to the
        /// caller; OnUnload likewise hands back its 16-bit Cancel through ref.
        /// </summary>
        public virtual extern void ButtonClick([In] PageChangeEnum Button, [In, Out] ref bool blnCanFinish);
        public virtual extern void OnShow();
        public virtual extern void OnUnload([In, Out] ref short Cancel);
    }

    [ClassInterface(ClassInterfaceType.None), Guid("AAB87146-A662-4AF6-9EDE-E8382F21938A"), ComImport]
    public class IWizardClass : _IWizard, IWizard
    {
        /// <summary>
        /// DispIds are resolved per interface, so these numbers can repeat those in
        /// IWizardHostCallBackClass without conflict.
        /// </summary>
        [DispId(1610809344)]
        public virtual extern void Refresh([In] bool IsValid);
        [DispId(1610809345)]
        public virtual extern void Cancel();
        [DispId(1610809346)]
        public virtual extern void MoveNext();
        [DispId(1610809347)]
        public virtual extern void MovePrevious();
        [DispId(1610809348)]
        public virtual extern void Finish();
    }

    [ClassInterface(ClassInterfaceType.None), Guid("152B4C18-D2D4-4F4F-AA13-CD54F6C7B0B3"), ComImport]
    public class IWizardHostCallBackClass : _IWizardHostCallBack, IWizardHostCallBack
    {
        [DispId(1610809344)]
        public virtual extern void ButtonClick([In] PageChangeEnum Button, [In, Out] ref bool blnCanFinish);
        [DispId(1610809345)]
        public virtual extern void OnShow();
        [DispId(1610809346)]
        public virtual extern void OnUnload([In, Out] ref short Cancel);
    }

    [ClassInterface(ClassInterfaceType.None), Guid("11A198E6-5838-41CF-B2D3-AC5D007A0D57"), ComImport]
    public class IWizardHostClass : _IWizardHost, IWizardHost
    {
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        public virtual extern bool Display([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IWizardHostCallBack WizardHostCallBack);
        [DispId(1610809353)]
        public virtual extern void Hide();
        /// <summary>
        /// ProgID and Assembly are by-ref BSTRs, so the host may rewrite them; the page comes back
        /// as an interface pointer.
        /// </summary>
        [DispId(1610809354)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IWizardPage CreatePage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);
        [DispId(1610809355)]
        public virtual extern void DestroyPage();
    }

    [ClassInterface(ClassInterfaceType.None), Guid("426E55AB-CE9B-4D7E-A9F0-484D1928B4E0"), ComImport]
    public class IWizardPageClass : _IWizardPage, IWizardPage
    {
        /// <summary>
        /// The page receives a _IWizard, on which it can call Refresh, Cancel, MoveNext,
        /// MovePrevious and Finish, plus the shared CProperties; both are by ref.
        /// </summary>
        [DispId(1610809346)]
        public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);
        [DispId(1610809347)]
        public virtual extern void Terminate();
        [DispId(1610809348)]
        public virtual extern void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        public virtual extern bool CanChangePage([In] PageChangeEnum Direction);
        [DispId(1610809350)]
        public virtual extern void GetMinimumSize([In, Out] ref int Width, [In, Out] ref int Height);
        /// <summary>
        /// Each button query answers with one of three ButtonStateEnum values rather than a bool,
        /// which allows the extra bsDefault answer.
        /// </summary>
        [DispId(1610809351)]
        public virtual extern ButtonStateEnum CancelEnabled();
        [DispId(1610809352)]
        public virtual extern ButtonStateEnum BackEnabled();
        [DispId(1610809353)]
        public virtual extern ButtonStateEnum NextEnabled();
        [DispId(1610809354)]
        public virtual extern ButtonStateEnum FinishEnabled();
    }
}
