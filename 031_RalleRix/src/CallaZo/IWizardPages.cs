/*
 * Declares the COM interop contracts for a page-based wizard. A host creates and destroys page
 * objects named by a ProgID and an assembly, a controller shows the wizard on a host, and each
 * page reports its button states, its size and the next page. A page gets an _IWizard reference
 * through Initialize and calls back through it. The host reports clicks, showing and unloading
 * through _IWizardHostCallBack. PageChangeEnum is the shared vocabulary for moves. No type here
 * has a managed body, so the runtime routes each call to the COM object behind it.
 */
using LormeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using VBA;

namespace CallaZo
{
    /// <summary>
    /// Calls a page makes on its wizard. The DispIds must match the type library for late-bound
    /// callers. The same values recur in other interfaces here, which is allowed because each
    /// interface has its own dispatch-ID space.
    /// </summary>
    [ComImport()]
    [Guid("D8816B2E-C005-4B24-B10B-2AA6E287B662")]
    [TypeLibType(4304)]
    public interface _IWizard
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        /// <param name="IsValid">[In]</param>
        void Refresh([In] bool IsValid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void Cancel();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void MoveNext();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void MovePrevious();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void Finish();

    }

    /// <summary>
    /// No values are written, so C# numbers the members from zero: pcNext 0, pcPrevious 1, pcFinish
    /// 2, pcCancel 3. Reordering them changes the integers sent through ButtonClick and
    /// CanChangePage.
    /// </summary>
    [Guid("D69C551E-9BA3-4E93-B261-E136DD78F139")]
    public enum PageChangeEnum
    {
        pcNext,
        pcPrevious,
        pcFinish,
        pcCancel
    }


    /// <summary>
    /// Notifications from the host, sent to the object given to _IWizardHost.Display.
    /// </summary>
    [ComImport()]
    [Guid("6BBA7142-25D9-4034-AD2C-B8AE533C19B5")]
    [TypeLibType(4304)]
    public interface _IWizardHostCallBack
    {
        /// <summary>
        /// Because blnCanFinish is ref, the handler can write a new value that the host reads after
        /// the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        /// <param name="Button">[In]</param>
        /// <param name="blnCanFinish">[In,Out]Passed ByRef Byte or Boolean</param>
        void ButtonClick([In] PageChangeEnum Button, [In, Out] ref bool blnCanFinish);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void OnShow();

        /// <summary>
        /// Cancel is a 16-bit ref integer, so the handler answers by writing into it rather than by
        /// returning a value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        /// <param name="Cancel">[In,Out]Passed ByRef Integer or Long</param>
        void OnUnload([In, Out] ref short Cancel);
    }

    /// <summary>
    /// Display takes its callback by ref, so the reference the caller holds may come back changed.
    /// </summary>
    [ComImport()]
    [Guid("F1822D3D-3062-4418-A3BD-0639F9E8CF87")]
    [TypeLibType(4304)]
    public interface _IWizardHost
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        /// <param name="WizardHostCallBack">[In,Out,MarshalAs(UnmanagedType.Interface)]</param>
        bool Display([In, Out, MarshalAs(UnmanagedType.Interface)]ref _IWizardHostCallBack WizardHostCallBack);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        void Hide();

        /// <summary>
        /// Both strings are ref BSTRs, so the caller must pass writable variables, and their values
        /// may differ after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        /// <param name="ProgID">[In,Out,MarshalAs(UnmanagedType.BStr)]</param>
        /// <param name="Assembly">[In,Out,MarshalAs(UnmanagedType.BStr)]</param>
        [return: MarshalAs(UnmanagedType.Interface)]
        IWizardPage CreatePage([In, Out, MarshalAs(UnmanagedType.BStr)]ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)]ref string Assembly);

        /// <summary>
        /// Takes no page argument, so the host decides which page it removes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        void DestroyPage();
    }


    /// <summary>
    /// Runs a wizard on a given host. Four of its five parameters are optional, and both page
    /// strings default to empty.
    /// </summary>
    [ComImport(), Guid("3A579948-AAD5-4F40-BB11-04EA686BC99C")]
    [TypeLibType(4304)]
    public interface _CWizard
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        /// <param name="WizardHost">[In,Out,MarshalAs(UnmanagedType.Interface)]</param>
        /// <param name="WizardPageProgID">[In,Optional,MarshalAs(UnmanagedType.BStr),DefaultParameterValue("")]</param>
        /// <param name="WizardPageAssembly">[In,Optional,MarshalAs(UnmanagedType.BStr),DefaultParameterValue("")]</param>
        /// <param name="WizardSources">[In,Out,Optional,MarshalAs(UnmanagedType.Interface),IDispatchConstant()]</param>
        /// <param name="Properties">[In,Out,Optional,MarshalAs(UnmanagedType.Interface),IDispatchConstant()]</param>
        bool Display([In, Out, MarshalAs(UnmanagedType.Interface)]ref IWizardHost WizardHost, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)]string WizardPageProgID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)]string WizardPageAssembly, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant]ref Collection WizardSources, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant]ref CProperties Properties);
    }

    /// <summary>
    /// Initialize hands the page an _IWizard for callbacks and a CProperties bag, and Terminate is
    /// the matching end call.
    /// </summary>
    [ComImport(), Guid("8708008C-F726-4243-9A7A-0E9E00CCECA0")]
    [TypeLibType(4304)]
    public interface _IWizardPage
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        /// <param name="Wizard">[In,Out,MarshalAs(UnmanagedType.Interface)]</param>
        /// <param name="Properties">[In,Out,MarshalAs(UnmanagedType.Interface)]</param>
        void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)]ref _IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)]ref CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Terminate();

        /// <summary>
        /// The page names its successor by writing both ref strings, in the form that
        /// _IWizardHost.CreatePage accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        /// <param name="ProgID">[In,Out,MarshalAs(UnmanagedType.BStr)]</param>
        /// <param name="Assembly">[In,Out,MarshalAs(UnmanagedType.BStr)]</param>
        void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)]ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)]ref string Assembly);

        /// <summary>
        /// The page is asked per direction, so it can allow pcPrevious while refusing pcNext.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        bool CanChangePage([In]PageChangeEnum Direction);

        /// <summary>
        /// The caller seeds both ref ints, and the page overwrites them with its minimum size.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        /// <param name="Width">[In,Out]Passed ByRef Integer or Long</param>
        /// <param name="Height">[In,Out]Passed ByRef Integer or Long</param>
        void GetMinimumSize([In, Out] ref int Width, [In, Out] ref int Height);

        /// <summary>
        /// This method and the three after it each report one button: Cancel, Back, Next and
        /// Finish.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        ButtonStateEnum CancelEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        ButtonStateEnum BackEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        ButtonStateEnum NextEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        ButtonStateEnum FinishEnabled();

    }
}
