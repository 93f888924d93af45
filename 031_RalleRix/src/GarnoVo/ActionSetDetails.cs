/*
 * new ActionSetDetails() creates an ActionSetDetailsClass; it converts implicitly to _IWizardPage
 * and raises __ActionSetDetails_Event events.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(ActionSetDetailsClass))]
    [Guid("FDB8F2A0-2C3C-56BA-BCB8-19E332C35E61")]
    [ComImport]
    public interface ActionSetDetails : _ActionSetDetails, __ActionSetDetails_Event, CallaZo._IWizardPage
    {
    }
}
