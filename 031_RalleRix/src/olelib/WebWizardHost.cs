/*
 * Through CoClass, new WebWizardHost() creates a WebWizardHostClass, seen as an
 * IWebWizardExtension.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(WebWizardHostClass))]
    [Guid("6B059A60-9BE9-5A46-A8DC-674D9B8BAC3C")]
    [ComImport]
    public interface WebWizardHost : IWebWizardExtension
    {
    }
}
