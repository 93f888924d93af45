/*
 * Lets C# code write new IDesignerObjectHandler() to create an IDesignerObjectHandlerClass
 * instance; every member comes from _IDesignerObjectHandler.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IDesignerObjectHandlerClass))]
    [Guid("5FDD4C50-DB31-4394-8081-A40066C39CD9")]
    [ComImport]
    public interface IDesignerObjectHandler : _IDesignerObjectHandler
    {
    }
}
