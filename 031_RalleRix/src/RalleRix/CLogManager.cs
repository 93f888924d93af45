/*
 * COM interface over _CLogManager; new CLogManager() creates a CLogManagerClass through the
 * CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CLogManagerClass))]
    [Guid("95FB7829-501D-430F-9187-FB19E1141A25")]
    [ComImport]
    public interface CLogManager : _CLogManager
    {
    }
}
