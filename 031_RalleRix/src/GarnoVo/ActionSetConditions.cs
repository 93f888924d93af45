/*
 * new ActionSetConditions() creates an ActionSetConditionsClass usable wherever
 * CallaZo._IWizardPage is expected, with its own events too.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(ActionSetConditionsClass))]
    [Guid("885FEC38-3CEB-5932-83D8-5DBC5FB4F3C2")]
    [ComImport]
    public interface ActionSetConditions : _ActionSetConditions, __ActionSetConditions_Event, CallaZo._IWizardPage
    {
    }
}
