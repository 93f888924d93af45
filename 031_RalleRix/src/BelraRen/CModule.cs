/*
 * Declares the COM-imported CModule interface over _CModule, RalleRix._IModule and XML
 * serialization; its CoClass attribute makes `new` create CModuleClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CModuleClass))]
    [Guid("12DCB2D0-BE25-5AE2-9456-913E4330BD88")]
    [ComImport]
    public interface CModule : _CModule, RalleRix._IModule, LormeVio._IXMLSerializable
    {
    }
}
