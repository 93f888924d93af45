/*
 * Declares a COM interface that exposes eleven integer values: Handle, Height, Width, four edges
 * and four Work edges. Each value is a get_ and set_ method pair that shares one DispId, so COM
 * sees it as one read-write property. Early-bound calls use vtable slots, so the pairs must stay
 * in their declared order.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [TypeLibType(4304)]
   [Guid("4280599A-B813-4C73-8A60-19EBD240F637")]
   [ComImport]
   public interface _CMonitor
   {
      /// <summary>
      /// The DispIds drop by one per property, from 1745027082 here to 1745027072 on WorkBottom.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027082)]
      int get_Handle();
      
      /// <summary>
      /// Every setter takes ref int, so callers pass a variable: int h = 0; set_Handle(ref h);. The
      /// callee may write a new value back into h.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027082)]
      void set_Handle([In] [Out] ref int p0);
      
      [DispId(1745027081)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_Height();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027081)]
      void set_Height([In] [Out] ref int p0);
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027080)]
      int get_Width();
      
      [DispId(1745027080)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void set_Width([In] [Out] ref int p0);
      
      [DispId(1745027079)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_Left();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027079)]
      void set_Left([In] [Out] ref int p0);
      
      [DispId(1745027078)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_Right();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027078)]
      void set_Right([In] [Out] ref int p0);
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027077)]
      int get_Top();
      
      [DispId(1745027077)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void set_Top([In] [Out] ref int p0);
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027076)]
      int get_Bottom();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027076)]
      void set_Bottom([In] [Out] ref int p0);
      
      /// <summary>
      /// The Work values have their own DispIds and slots, separate from Left, Right, Top and
      /// Bottom.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027075)]
      int get_WorkLeft();
      
      [DispId(1745027075)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void set_WorkLeft([In] [Out] ref int p0);
      
      [DispId(1745027074)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_WorkRight();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027074)]
      void set_WorkRight([In] [Out] ref int p0);
      
      [DispId(1745027073)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_WorkTop();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027073)]
      void set_WorkTop([In] [Out] ref int p0);
      
      [DispId(1745027072)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int get_WorkBottom();
      
      [MethodImpl(MethodImplOptions.InternalCall)]
      [DispId(1745027072)]
      void set_WorkBottom([In] [Out] ref int p0);
   }
}
