/*
 * Wraps the COM resource loader class. Both extern methods take the resource ID by reference, so
 * the callee may write it back. They return the string as a BSTR and the picture as a StdPicture.
 */
using System.Runtime.InteropServices;
using System;

namespace DynaResource
{
    [Guid("07AE5CA6-4BEF-4081-8D4A-2D70ED1F9430"), ClassInterface(ClassInterfaceType.None), TypeLibType((short)2)]
    [ComImport]
    public class CResourceClass : _CResource, CResource
    {
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string LoadResString([Out, In] ref int ID);

        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern stdole.StdPicture LoadResPicture([Out, In] ref int ID, [Out, In] ref PicType PictureType);
    }
}
