/*
 * COM interface over _CLegacySecurityHelper; the CoClass attribute lets new
 * CLegacySecurityHelper() create a CLegacySecurityHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CLegacySecurityHelperClass))]
    [Guid("43331A0B-52DF-568B-86D3-FF9B43E14F71")]
    [ComImport]
    public interface CLegacySecurityHelper : _CLegacySecurityHelper
    {
    }
}
