/*
 * Handler type that takes a form's ID, modal flag, open mode, criteria, locator ID, section,
 * object type and properties, plus a variant of parameters.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.Win32;
using System.Security.Permissions;
using System.Data;

namespace RalleRix
{
    /// <summary>
    /// Cancel is the only by-reference argument, so it is the handler's only way to answer.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CAppEvents_BeforeShowFormEventHandler([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In] EvmeVio.FormOpenModeEnum OpenMode, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] int LocatorID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] EvmeVio.DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Out] ref bool Cancel);
}
