/*
 * Three wizard button states, implicitly numbered 0 to 2, returned by the button queries on
 * IWizardPageClass.
 */
namespace CallaZo
{
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    [Guid("C1826C28-BEF5-4D14-908D-725FC082B357")]
    public enum ButtonStateEnum
    {
        bsDefault,
        bsEnabled,
        bsDisabled
    }
}
