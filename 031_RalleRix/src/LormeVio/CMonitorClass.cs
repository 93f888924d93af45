/*
 * Wraps a COM coclass that holds a set of integer properties: Bottom, Handle, Height, Left, Right,
 * Top, Width and four Work edges. They are exposed as explicit get_ and set_ methods rather than
 * C# properties. Each getter shares its DispId with its setter, which is how COM pairs them as one
 * property; for example get_Top and set_Top both use 0x68030005. Setters take the new value by
 * ref.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("15E28015-AB9F-43D1-A63A-7F73BF17D627"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMonitorClass : _CMonitor, CMonitor
    {
        // Methods
        [DispId(0x68030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern int get_Bottom();
        /// <summary>
        /// get_Handle returns an int, so the handle value is limited to 32 bits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x6803000a)]
        public virtual extern int get_Handle();
        /// <summary>
        /// Nothing in this wrapper ties Height to Top and Bottom, or Width to Left and Right; any
        /// consistency between them comes from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030009)]
        public virtual extern int get_Height();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030007)]
        public virtual extern int get_Left();
        [DispId(0x68030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern int get_Right();
        [SpecialName, DispId(0x68030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int get_Top();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030008)]
        public virtual extern int get_Width();
        /// <summary>
        /// The Work edges use DispIds 0x68030000 to 0x68030003, separate from the Bottom, Top,
        /// Right and Left edges at 0x68030004 to 0x68030007.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030000)]
        public virtual extern int get_WorkBottom();
        [SpecialName, DispId(0x68030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int get_WorkLeft();
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int get_WorkRight();
        [DispId(0x68030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern int get_WorkTop();
        /// <summary>
        /// The setters mirror the getters one to one with the same DispIds. p0 is passed by ref, so
        /// the COM side receives a pointer to the caller's variable and may write to it; a literal
        /// cannot be passed.
        /// </summary>
        [DispId(0x68030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern void set_Bottom([In, Out] ref int p0);
        /// <summary>
        /// Because set_Handle is declared, the handle can be written through this wrapper as well
        /// as read.
        /// </summary>
        [SpecialName, DispId(0x6803000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Handle([In, Out] ref int p0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030009)]
        public virtual extern void set_Height([In, Out] ref int p0);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030007)]
        public virtual extern void set_Left([In, Out] ref int p0);
        [DispId(0x68030006), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Right([In, Out] ref int p0);
        [DispId(0x68030005), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_Top([In, Out] ref int p0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030008)]
        public virtual extern void set_Width([In, Out] ref int p0);
        /// <summary>
        /// Each Work edge has its own DispId, so setting it is a separate call from setting the
        /// matching outer edge.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030000)]
        public virtual extern void set_WorkBottom([In, Out] ref int p0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030003)]
        public virtual extern void set_WorkLeft([In, Out] ref int p0);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030002)]
        public virtual extern void set_WorkRight([In, Out] ref int p0);
        [SpecialName, DispId(0x68030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_WorkTop([In, Out] ref int p0);
    }
}
