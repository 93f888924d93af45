/*
 * new ActionSetActions() creates an ActionSetActionsClass; one reference covers its members, its
 * events and CallaZo._IWizardPage.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(ActionSetActionsClass))]
    [Guid("0BA0F48F-6FB5-54B7-B882-3DB927818958")]
    [ComImport]
    public interface ActionSetActions : _ActionSetActions, __ActionSetActions_Event, CallaZo._IWizardPage
    {
    }
}
