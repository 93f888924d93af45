using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// The handler type for FormatValue: given a section and a member, a handler can set Handled
    /// and FormattedValue, and both go back to the raiser by reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CSecsEvntDispatch_FormatValueEventHandler([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member, [In, Out] ref bool Handled, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FormattedValue);
}
