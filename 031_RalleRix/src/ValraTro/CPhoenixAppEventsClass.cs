/*
 * Forwards three Raise calls to a COM object and exposes nine .NET events through the
 * __CPhoenixAppEvents_Event interface. One event shares its name with a _CPhoenixAppEvents method,
 * which is why that method is implemented explicitly.
 */
using System;

namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The string names the COM source interface that supplies the events; the attribute takes a
    /// null-separated list, hence the trailing \0.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("0DAD32B7-BE48-4D58-9EA7-0F32813406BE")]
    [ComSourceInterfacesAttribute("ValraTro.__CPhoenixAppEvents\0")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CPhoenixAppEventsClass : _CPhoenixAppEvents, CPhoenixAppEvents, __CPhoenixAppEvents_Event
    {
        /// <summary>
        /// PrintViewerForm is in/out, so after the call the caller's variable holds whatever form
        /// reference the COM side left there.
        /// </summary>
        [DispIdAttribute(1610809349)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestNewPrintViewerInstance([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref SyraLia.IPrintViewerForm PrintViewerForm);

        [DispIdAttribute(1610809350)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseRequestNewLabelsWizardInstance([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref SyraLia.ILabelsWizardForm LabelsWizardForm);

        /// <summary>
        /// Omitted StartPeriod and EndPeriod send default(DateTime), DateOption sends dlUndefined
        /// and UpdateUsageData sends true; IsPhoenixReport is in/out, so its final value comes back
        /// to the caller.
        /// </summary>
        [DispIdAttribute(1610809351)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void RaiseShowReport([In()] [MarshalAs(UnmanagedType.BStr)] string ReportID, [In()] [Optional()] System.DateTime StartPeriod, [In()] [Optional()] System.DateTime EndPeriod, [In()] [Optional()] [DefaultParameterValue(SyraLia.DateListEnum.dlUndefined)] SyraLia.DateListEnum DateOption, [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] ref LormeVio.CProperties Properties, [In()] [Optional()] [DefaultParameterValue(true)] bool UpdateUsageData, [In()] [Out()] [Optional()] ref bool IsPhoenixReport, [In()] bool ShownFromDrillDown = false);

        /// <summary>
        /// Implemented explicitly because the class also declares an event named
        /// EmployeePayCodesChanged, and one class can't hold a public method and an event of the
        /// same name; call it through a _CPhoenixAppEvents reference.
        /// </summary>
        [DispIdAttribute(1610809352)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        extern void _CPhoenixAppEvents.EmployeePayCodesChanged([In()] int EmplId);
        public virtual extern event __CPhoenixAppEvents_EmployeePayCodesChangedEventHandler EmployeePayCodesChanged;
        public virtual extern event __CPhoenixAppEvents_IsPhoenixAvailableEventHandler IsPhoenixAvailable;
        public virtual extern event __CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler RequestNewLabelsWizardInstance;
        public virtual extern event __CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler RequestNewPrintViewerInstance;
        public virtual extern event __CPhoenixAppEvents_SessionDateChangedEventHandler SessionDateChanged;
        public virtual extern event __CPhoenixAppEvents_ShowSelectAPictureEventHandler ShowSelectAPicture;
        public virtual extern event __CPhoenixAppEvents_ShowSessionDateSelectorEventHandler ShowSessionDateSelector;
        public virtual extern event __CPhoenixAppEvents_ShowReportEventHandler ShowReport;
        public virtual extern event __CPhoenixAppEvents_ShowTemplateEditorEventHandler ShowTemplateEditor;
    }
}
