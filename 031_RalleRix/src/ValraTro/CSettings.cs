/*
 * Writing new CSettings() creates a CSettingsClass and returns it through this interface, which
 * only inherits _CSettings.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSettingsClass))]
    [Guid("7E26DA8C-9A5B-4476-9646-FF71F95AA617")]
    [ComImport]
    public interface CSettings : _CSettings
    {
    }
}
