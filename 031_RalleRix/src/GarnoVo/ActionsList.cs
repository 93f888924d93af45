/*
 * new ActionsList() creates an ActionsListClass; like the three action-set pages, it also inherits
 * CallaZo._IWizardPage.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(ActionsListClass))]
    [Guid("E46D20CA-7C7D-5C6A-A952-C693AC1C51F4")]
    [ComImport]
    public interface ActionsList : _ActionsList, __ActionsList_Event, CallaZo._IWizardPage
    {
    }
}
