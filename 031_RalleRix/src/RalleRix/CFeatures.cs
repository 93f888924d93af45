/*
 * COM interface over _CFeatures with no members of its own; the CoClass attribute makes new
 * CFeatures() create a CFeaturesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CFeaturesClass))]
    [Guid("82E541BF-3E14-488C-B383-41B09E819872")]
    [ComImport]
    public interface CFeatures : _CFeatures
    {
    }
}
