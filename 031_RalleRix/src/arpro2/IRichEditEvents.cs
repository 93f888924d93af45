/*
 * Describes eleven dispatch calls a rich-edit object makes, covering clicks, keys, mouse moves,
 * selection changes, errors and format changes. Each method is bound by its DispId, 1 through 11,
 * so the ids must match the caller's events while names and order do not matter. PreserveSig keeps
 * every signature unchanged, and InternalCall marks the methods as having no managed body.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("A25A36A5-BC2E-4DE1-B7BC-E9768BB56D25"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IRichEditEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void Click();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void DblClick();
        /// <summary>
        /// KeyDown and KeyUp pass their first short by ref, so a value written there returns to the
        /// caller. KeyPress does the same with its only parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void KeyDown(ref short param0, short param1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void KeyUp(ref short param0, short param1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void KeyPress(ref short param0);
        /// <summary>
        /// MouseDown, MouseMove and MouseUp share one shape: two shorts followed by two ints, all
        /// by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void MouseDown(short param0, short param1, int param2, int param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void MouseMove(short param0, short param1, int param2, int param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void MouseUp(short param0, short param1, int param2, int param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void SelChange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void Error(short param0, arpro2.ReturnString param1, int param2, string param3, string param4, int param5, arpro2.ReturnBool param6);
        /// <summary>
        /// FormatChange passes a FormatChangeConstants value. rtfSelChange, which is 0, is its only
        /// named member, but any other int still passes through unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void FormatChange(arpro2.FormatChangeConstants param0);
    }
}
