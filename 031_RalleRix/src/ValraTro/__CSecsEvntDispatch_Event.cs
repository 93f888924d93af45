using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// A .NET view of the dispatcher's COM source with one event: handlers added to FormatValue are
    /// connected to __CSecsEvntDispatch through __CSecsEvntDispatch_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(__CSecsEvntDispatch), typeof(__CSecsEvntDispatch_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CSecsEvntDispatch_Event
    {
        event __CSecsEvntDispatch_FormatValueEventHandler FormatValue;
    }
}
