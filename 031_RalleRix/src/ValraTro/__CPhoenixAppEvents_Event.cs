/*
 * Exposes the nine COM events of the application object as .NET events; adding a handler goes
 * through __CPhoenixAppEvents_EventProvider, which subscribes to the __CPhoenixAppEvents source
 * interface, and ComVisible(false) keeps this view out of COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComEventInterface(typeof(__CPhoenixAppEvents), typeof(__CPhoenixAppEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CPhoenixAppEvents_Event
    {
        event __CPhoenixAppEvents_EmployeePayCodesChangedEventHandler EmployeePayCodesChanged;
        event __CPhoenixAppEvents_IsPhoenixAvailableEventHandler IsPhoenixAvailable;
        /// <summary>
        /// RequestNewLabelsWizardInstance and RequestNewPrintViewerInstance pass a form reference
        /// by ref, so a handler hands an instance back to the raiser; ShowReport,
        /// ShowSelectAPicture and ShowTemplateEditor also return results through ref arguments.
        /// </summary>
        event __CPhoenixAppEvents_RequestNewLabelsWizardInstanceEventHandler RequestNewLabelsWizardInstance;
        event __CPhoenixAppEvents_RequestNewPrintViewerInstanceEventHandler RequestNewPrintViewerInstance;
        event __CPhoenixAppEvents_SessionDateChangedEventHandler SessionDateChanged;
        event __CPhoenixAppEvents_ShowSelectAPictureEventHandler ShowSelectAPicture;
        event __CPhoenixAppEvents_ShowSessionDateSelectorEventHandler ShowSessionDateSelector;
        event __CPhoenixAppEvents_ShowReportEventHandler ShowReport;
        event __CPhoenixAppEvents_ShowTemplateEditorEventHandler ShowTemplateEditor;
    }
}
