/*
 * COM contract for raising a container's load, unload, resize, activate, key and query-unload
 * events through fixed dispatch IDs. Several calls take short values by reference, so the callee
 * can change them and the caller reads the new values back.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2BBE844F-398A-475A-BCFB-60DDC396434C"), TypeLibType((short) 0x10d0)]
    public interface _CVBContainerEvents
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseLoad();
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseUnload([In, Out] ref short Cancel);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseResize();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        void RaiseActivate();
        /// <summary>
        /// KeyCode and Shift are both in/out, so a handler can rewrite the key or the modifier
        /// state, and the caller sees the rewritten values after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        void RaiseKeyDown([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void RaiseKeyPress([In, Out] ref short KeyAscii);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseKeyUp([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void RaiseQueryUnload([In, Out] ref short Cancel, [In, Out] ref short UnloadMode);
    }
}
