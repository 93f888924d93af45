/*
 * The handler type for SegmentValidationFailed: it gets only the section's name and returns
 * nothing to the raiser.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComVisible(false)]
    public delegate void __CDefSegHandler_SegmentValidationFailedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string SectionName);
}
