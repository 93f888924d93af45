/*
 * Exposes a single Hide event to .NET handlers; ComVisible(false) keeps this interface out of COM
 * exports.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace LormeVio
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CMSAgent_Event
    {
        event __CMSAgent_HideEventHandler Hide;
    }
}
