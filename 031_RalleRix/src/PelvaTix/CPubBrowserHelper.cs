/*
 * Lets new CPubBrowserHelper() create CPubBrowserHelperClass and exposes both its methods and its
 * DisplayBrowser and DisplayVideo events on one type.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CPubBrowserHelperClass))]
    [Guid("66C751A3-7563-4F2B-8C7A-47F621517021")]
    [ComImport]
    public interface CPubBrowserHelper : _CPubBrowserHelper, __CPubBrowserHelper_Event
    {
    }
}
