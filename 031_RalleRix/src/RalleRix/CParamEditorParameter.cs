/*
 * COM interface over _CParamEditorParameter with no members of its own; new
 * CParamEditorParameter() creates a CParamEditorParameterClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CParamEditorParameterClass))]
    [Guid("9BD88567-C4CF-5B2A-BEFC-FE106DBFC82A")]
    [ComImport]
    public interface CParamEditorParameter : _CParamEditorParameter
    {
    }
}
