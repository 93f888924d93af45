/*
 * Exposes two COM events, FormAdvFeatureExecute and FormAdvFeaturesCreated, to .NET handlers;
 * ComVisible(false) and FHidden keep the interface from COM clients and type-library browsers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using MSXML2;
using EvmeVio;
using RalleRix;
using LormeVio;

namespace BelraRen
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CForm_Event
    {
        event __CForm_FormAdvFeatureExecuteEventHandler FormAdvFeatureExecute;
        event __CForm_FormAdvFeaturesCreatedEventHandler FormAdvFeaturesCreated;
    }
}
