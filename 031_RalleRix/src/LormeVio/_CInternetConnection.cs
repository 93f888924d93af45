/*
 * Declares a COM interface holding one EWorkMode property, split into get_WorkMode and
 * set_WorkMode that share a single DispId.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [Guid("4F89AB5E-8479-4A56-A1DA-01F07A04BFF8")]
   [TypeLibType(4304)]
   [ComImport]
   public interface _CInternetConnection
   {
      [DispId(1745027072)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      EWorkMode get_WorkMode();
      
      /// <summary>
      /// Takes ref, so the new mode must be held in a variable.
      /// </summary>
      [DispId(1745027072)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void set_WorkMode([In] [Out] ref EWorkMode p0);
   }
}
