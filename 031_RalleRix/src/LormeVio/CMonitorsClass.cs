/*
 * Wraps a COM coclass with four methods whose work happens in the COM object. One takes a form as
 * IDispatch and returns a bool. Two return an int from a window handle or an x/y point plus a
 * flags value. Refresh takes no arguments. Ints passed by ref may be written back by the COM side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [ClassInterface(ClassInterfaceType.None), Guid("F8344298-222B-413B-A6B6-48C3811196FF"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMonitorsClass : _CMonitors, CMonitors
    {
        // Methods
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool CenterFormOnMonitor([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object FormToCenter, [Optional, In, Out, MarshalAs(UnmanagedType.Struct)] ref object ReferenceForm, [Optional, In, DefaultParameterValue(1)] int ReferenceX, [Optional, In, DefaultParameterValue(1)] int ReferenceY);
        /// <summary>
        /// hWnd and dwFlags are both ref, so they must be local variables rather than literals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern int GetMonitorFromWindow([In, Out] ref int hWnd, [In, Out] ref int dwFlags);
        /// <summary>
        /// x, Y and dwFlags are all ref, so literals cannot be passed directly; copy them into
        /// local variables first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        public virtual extern int GetMonitorFromXYPoint([In, Out] ref int x, [In, Out] ref int Y, [In, Out] ref int dwFlags);
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
    }
}
