/*
 * Writing new CSecsEvntDispatch() creates a CSecsEvntDispatchClass that offers _CSecsEvntDispatch
 * and raises FormatValue through __CSecsEvntDispatch_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSecsEvntDispatchClass))]
    [Guid("68F5A7A5-BA7C-45BE-AA2E-8FC5834C5DA0")]
    [ComImport]
    public interface CSecsEvntDispatch : _CSecsEvntDispatch, __CSecsEvntDispatch_Event
    {
    }
}
