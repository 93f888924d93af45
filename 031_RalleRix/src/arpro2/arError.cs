/*
 * COM interface imported by GUID as IDispatch; it declares no members for early-bound calls.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("3B298A48-DE2E-5839-82E2-4BF40FCCFB32"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface arError
    {
    }
}
