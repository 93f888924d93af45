using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// The handler type that is given StartPath by value and writes FileOpened, a ref BStr that
    /// carries the result back to the raiser.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_ShowSelectAPictureEventHandler([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileOpened, [In, MarshalAs(UnmanagedType.BStr)] string StartPath);
}
