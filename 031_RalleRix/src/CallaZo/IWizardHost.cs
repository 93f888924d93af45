/*
 * new IWizardHost() creates an IWizardHostClass, adding nothing to the _IWizardHost members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace CallaZo
{
    [CoClass(typeof(IWizardHostClass))]
    [Guid("F1822D3D-3062-4418-A3BD-0639F9E8CF87")]
    [ComImport]
    public interface IWizardHost : _IWizardHost
    {
    }
}
