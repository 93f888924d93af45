/*
 * Declares a COM interface whose single method takes a CFormAdvFeatures collection and returns a
 * CMenuItems collection, linking the two collection interfaces.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [TypeLibType(4304)]
   [Guid("1C281124-E744-4E2D-B30F-62CE976577B0")]
   [ComImport]
   public interface _CMenuItemsBuilder
   {
      [DispId(1610809344)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItems FormAdvFeaturesToMenuItems([MarshalAs(UnmanagedType.Interface), In] CFormAdvFeatures FormAdvFeatures);
   }
}
