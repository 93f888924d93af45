/*
 * Declares the hidden dual interface behind the resource loader class. Its vtable follows
 * declaration order, so reordering LoadResString and LoadResPicture would misroute calls. The
 * dispatch ids match the class members.
 */
using System;
using System.Runtime.InteropServices;

namespace DynaResource
{
    [Guid("38D1A562-9AE9-492D-BF4C-950F1AD2A08B"), InterfaceType(ComInterfaceType.InterfaceIsDual), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CResource
    {
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string LoadResString([In, Out] ref int ID);

        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.StdPicture LoadResPicture([In, Out] ref int ID, [In, Out] ref PicType PictureType);
    }
}
