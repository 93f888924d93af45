/*
 * Lets new IForm() create IFormClass; all members come from _IForm.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IFormClass))]
    [Guid("79E8BB70-AF63-4762-BE83-EA98F6FA6503")]
    [ComImport]
    public interface IForm : _IForm
    {
    }
}
