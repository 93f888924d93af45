/*
 * new IWizard() creates an IWizardClass; its members all come from _IWizard.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace CallaZo
{
    [CoClass(typeof(IWizardClass))]
    [Guid("D8816B2E-C005-4B24-B10B-2AA6E287B662")]
    [ComImport]
    public interface IWizard : _IWizard
    {
    }
}
