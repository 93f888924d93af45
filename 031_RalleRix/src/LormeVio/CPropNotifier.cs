/*
 * new CPropNotifier() yields a CPropNotifierClass typed also as olelib.IPropertyNotifySink and
 * __CPropNotifier_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CPropNotifierClass))]
    [Guid("7AAB2D5F-55E4-4A41-B5E8-325699464B90")]
    [ComImport]
    public interface CPropNotifier : _CPropNotifier, __CPropNotifier_Event, olelib.IPropertyNotifySink
    {
    }
}
