/*
 * COM interface over _CLicensingHelper; new CLicensingHelper() creates a CLicensingHelperClass
 * through the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CLicensingHelperClass))]
    [Guid("BA63E264-923E-4132-BF72-F1E4B6A3DD00")]
    [ComImport]
    public interface CLicensingHelper : _CLicensingHelper
    {
    }
}
