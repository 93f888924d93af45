/*
 * new IWizardPage() creates an IWizardPageClass; four GarnoVo interfaces also inherit
 * _IWizardPage.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace CallaZo
{
    [CoClass(typeof(IWizardPageClass))]
    [Guid("8708008C-F726-4243-9A7A-0E9E00CCECA0")]
    [ComImport]
    public interface IWizardPage : _IWizardPage
    {
    }
}
