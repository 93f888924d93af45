/*
 * Enumerable COM interface joining _CParamEditorParameters, its __CParamEditorParameters_Event
 * interface and LormeVio._ISyncAction; new CParamEditorParameters() creates a
 * CParamEditorParametersClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CParamEditorParametersClass))]
    [Guid("AD50CFFB-67E4-417C-88D3-D4FC2C9CE247")]
    [ComImport]
    public interface CParamEditorParameters : _CParamEditorParameters, __CParamEditorParameters_Event, LormeVio._ISyncAction, System.Collections.IEnumerable
    {
    }
}
