/*
 * Lets new IModule() create IModuleClass; all members come from _IModule.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(IModuleClass))]
    [Guid("83DEAE6F-ADFF-4D83-B259-F56719B88382")]
    [ComImport]
    public interface IModule : _IModule
    {
    }
}
