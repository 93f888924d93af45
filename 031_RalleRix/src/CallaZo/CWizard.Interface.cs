/*
 * new CWizard() creates a CWizardClass; one reference exposes _CWizard, _IWizard and
 * _IWizardHostCallBack members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace CallaZo
{
    [CoClass(typeof(CWizardClass))]
    [Guid("3A579948-AAD5-4F40-BB11-04EA686BC99C")]
    [ComImport]
    public interface CWizard : _CWizard, _IWizard, _IWizardHostCallBack
    {
    }
}
