/*
 * Declares a COM interface of picture and drawing helpers that take StdPicture objects, OLE_COLOR
 * values and GDI handles passed as 32-bit integers.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
   [TypeLibType(4304)]
   [Guid("ADDF8C95-05CB-48DF-A031-0C9B180ECAE3")]
   [ComImport]
   public interface _CGDIUtils
   {
      /// <summary>
      /// An OLE_COLOR is 32 bits wide, and a plain RGB colour is laid out as 0x00BBGGRR, so pure
      /// red is 0x000000FF.
      /// </summary>
      [DispId(1610809344)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      StdPicture ConvertPictureColor([MarshalAs(UnmanagedType.Interface), In] StdPicture Picture, [ComAliasName("stdole.OLE_COLOR"), In] uint FromColor, [ComAliasName("stdole.OLE_COLOR"), In] uint ToColor);
      
      [DispId(1610809345)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void DrawTransparent([In] int DestDC, [In] int DestX, [In] int DestY, [In] int Width, [In] int Height, [In] int SrcDC, [In] int SrcX, [In] int SrcY, [ComAliasName("stdole.OLE_COLOR"), In] uint TransColor);
      
      /// <summary>
      /// Both handles cross as int, so a caller passes the handle's 32-bit value.
      /// </summary>
      [DispId(1610809346)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      StdPicture PictureFromBitmap([In] int hBmp, [In] int hPal);
   }
}
