using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// The handler type that receives an extension and a path by value; its only output is
    /// Selection, a BStr passed back by reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_ShowTemplateEditorEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Extension, [In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Selection);
}
