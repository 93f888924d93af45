/*
 * Wraps a COM object that receives the stages of a language switch: a cancellable notice before
 * it, notices during and after it, and a request to resync the resource manager. This type does
 * not enforce any order among these calls.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("363D4053-E640-48A7-B1DC-EE59CE0CDF6F")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ILanguageEventsClass : _ILanguageEvents, ILanguageEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern void BeforeLanguageChanged(
            [In, Out, Optional, DefaultParameterValue(false)] ref bool Cancel
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void LanguageChanging();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        public virtual extern void AfterLanguageChanged();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern void ResyncResourceManager();
    }
}
