/*
 * Declares four COM interfaces with the same members, each bound to its own interface identifier
 * through its Guid. No member has a managed body; the runtime forwards every call to the
 * underlying COM object. With no InterfaceType attribute, each interface defaults to dual.
 * Early-bound calls therefore go by vtable slot, taken from declaration order, and late-bound
 * calls go by DispId. Both the member order and the DispIds must stay identical across all four
 * declarations.
 */
namespace ComControlContainer
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Casting a wrapper to this type issues a QueryInterface for the GUID above. If the object
    /// does not support that identifier, the cast throws InvalidCastException.
    /// </summary>
    [ComImport, Guid("4C040347-4066-4E9E-A51D-9B4DADF51541"), TypeLibType((short) 0x10)]
    public interface EmptyUserControl___v0
    {
        /// <summary>
        /// Property DispIds here use the 0x6803 prefix and method DispIds use 0x6003. The low word
        /// runs 0 to 8 in one sequence shared by all nine members.
        /// </summary>
        [DispId(0x6803_0000)]
        object UserControlControls { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0000)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// AddLicense can be called with ProgID alone, because the second BSTR parameter is
        /// optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0003)]
        void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        /// <summary>
        /// ActiveControl is declared before BackColor even though its DispId is higher. Vtable
        /// slots follow declaration order, so reordering members would send early-bound calls to
        /// the wrong method while late-bound calls kept working.
        /// </summary>
        [DispId(0x6803_0002)]
        object ActiveControl { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0002)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// Both accessors share one DispId, the usual pattern for a property get and put pair; the
        /// color passes through unchanged as a 32-bit int.
        /// </summary>
        [DispId(0x6803_0001)]
        int BackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] [param: In] set; }
        /// <summary>
        /// FromScale and ToScale default to 3 and 1, so GetScaleX(w) is the same call as
        /// GetScaleX(w, 3, 1).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0004)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0005)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        /// <summary>
        /// The marshaller allocates a BSTR copy of str for the call and frees it afterwards; the
        /// control's float result is returned as is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0006)]
        float GetTextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(0x6803_0007)]
        int ForeColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] [param: In] set; }
        /// <summary>
        /// Name has only a getter, so code that assigns to it will not compile.
        /// </summary>
        [DispId(0x6803_0008)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0008)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// This interface has the same members, order and DispIds as EmptyUserControl___v0; only the
    /// interface identifier differs. Any change to one of the four declarations must be repeated in
    /// the others to keep them interchangeable.
    /// </summary>
    [ComImport, Guid("D58FFD84-CC46-4B26-BBB9-0D3D49B195B0"), TypeLibType((short) 0x10)]
    public interface EmptyUserControl___v1
    {
        /// <summary>
        /// UserControlControls and ActiveControl return interface pointers marshalled as IDispatch.
        /// The managed result is a COM object, reached by late binding or by a cast.
        /// </summary>
        [DispId(0x6803_0000)]
        object UserControlControls { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0000)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0003)]
        void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        [DispId(0x6803_0002)]
        object ActiveControl { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0002)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(0x6803_0001)]
        int BackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0004)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0005)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0006)]
        float GetTextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(0x6803_0007)]
        int ForeColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] [param: In] set; }
        [DispId(0x6803_0008)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0008)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// This is a third identifier for the same member layout, and a caller holding this type uses
    /// it exactly like the other three.
    /// </summary>
    [ComImport, Guid("1E2CB2BD-B0FA-4E7C-9D36-CF255B4BBC54"), TypeLibType((short) 0x10)]
    public interface EmptyUserControl___v2
    {
        [DispId(0x6803_0000)]
        object UserControlControls { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0000)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// The C# compiler fills in the defaults on AddLicense and the scale methods at each call
        /// site. Changing a default therefore affects only callers compiled after the change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0003)]
        void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        [DispId(0x6803_0002)]
        object ActiveControl { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0002)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(0x6803_0001)]
        int BackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0004)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0005)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0006)]
        float GetTextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(0x6803_0007)]
        int ForeColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] [param: In] set; }
        [DispId(0x6803_0008)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0008)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// This fourth identifier uses the same layout; every DispId and member position matches
    /// EmptyUserControl___v0.
    /// </summary>
    [ComImport, Guid("6B9986D8-39ED-4B14-810D-982A0CAEF213"), TypeLibType((short) 0x10)]
    public interface EmptyUserControl___v3
    {
        [DispId(0x6803_0000)]
        object UserControlControls { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0000)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0003)]
        void AddLicense([In, MarshalAs(UnmanagedType.BStr)] string ProgID, [In, MarshalAs(UnmanagedType.BStr)] string LicenseKey = "");
        [DispId(0x6803_0002)]
        object ActiveControl { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0002)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(0x6803_0001)]
        int BackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0001)] [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0004)]
        float GetScaleX([In] float Width, [In] short FromScale = 3, [In] short ToScale = 1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0005)]
        float GetScaleY([In] float Height, [In] short FromScale = 3, [In] short ToScale = 1);
        /// <summary>
        /// The width is whatever float the control computes; the managed side performs no
        /// conversion on it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003_0006)]
        float GetTextWidth([In, MarshalAs(UnmanagedType.BStr)] string str);
        [DispId(0x6803_0007)]
        int ForeColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0007)] [param: In] set; }
        [DispId(0x6803_0008)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6803_0008)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
