/*
 * COM interface over _CDesignerObjectUtils with no members of its own; new CDesignerObjectUtils()
 * creates a CDesignerObjectUtilsClass through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CDesignerObjectUtilsClass))]
    [Guid("CD8C0EB9-137A-4E88-BD03-079D2315079D")]
    [ComImport]
    public interface CDesignerObjectUtils : _CDesignerObjectUtils
    {
    }
}
