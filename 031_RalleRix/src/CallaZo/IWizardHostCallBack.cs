/*
 * new IWizardHostCallBack() creates an IWizardHostCallBackClass; CWizard also inherits the same
 * _IWizardHostCallBack members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace CallaZo
{
    [CoClass(typeof(IWizardHostCallBackClass))]
    [Guid("6BBA7142-25D9-4034-AD2C-B8AE533C19B5")]
    [ComImport]
    public interface IWizardHostCallBack : _IWizardHostCallBack
    {
    }
}
