/*
 * Handler delegate that receives a CParamEditorParameter and a BSTR Value, which it may rewrite in
 * place for the raiser.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_ReadValueEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Value);
}
