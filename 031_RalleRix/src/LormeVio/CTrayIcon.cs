/*
 * COM interface CTrayIcon over _CTrayIcon; through CoClass, new CTrayIcon() creates a
 * CTrayIconClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace LormeVio
{
    [CoClass(typeof(CTrayIconClass))]
    [Guid("DA957D56-87E2-44E7-A231-1377B5297D77")]
    [ComImport]
    public interface CTrayIcon : _CTrayIcon
    {
    }
}
