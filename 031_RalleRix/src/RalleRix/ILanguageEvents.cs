/*
 * Lets new ILanguageEvents() create ILanguageEventsClass; every member comes from
 * _ILanguageEvents.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ILanguageEventsClass))]
    [Guid("93FC84FB-404E-4B69-AAB4-A1226FC857CE")]
    [ComImport]
    public interface ILanguageEvents : _ILanguageEvents
    {
    }
}
