/*
 * COM interface over _CSettings; new CSettings() creates a CSettingsClass through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CSettingsClass))]
    [Guid("9203EC36-A427-407A-AC38-23AF77ECB5C3")]
    [ComImport]
    public interface CSettings : _CSettings
    {
    }
}
