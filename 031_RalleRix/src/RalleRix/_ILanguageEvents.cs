/*
 * COM callback contract around a language change, with hooks before, during and after it and one
 * to resync a resource manager. Only BeforeLanguageChanged carries a value back: an optional
 * in/out Cancel flag that defaults to false.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("93FC84FB-404E-4B69-AAB4-A1226FC857CE")]
    public interface _ILanguageEvents
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeLanguageChanged([Optional, DefaultParameterValue(false), In, Out] ref bool Cancel);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        void LanguageChanging();
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        void AfterLanguageChanged();
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        void ResyncResourceManager();
    }
}
