/*
 * Declares the COM menu item collection: it has a Count, can be enumerated, and has members to
 * add, insert, remove, clear and sort items. It also has four Display methods that take a window
 * handle, coordinates or nothing and return a CMenuItem. Each call is forwarded to the COM object.
 * Declaration order fixes the vtable slots, so the members must stay in place.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [TypeLibType(4304)]
   [Guid("C1BA2D51-4EA3-405D-B583-10C1A0795F1F")]
   [ComImport]
   public interface _CMenuItems : IEnumerable
   {
      /// <summary>
      /// Count has no DispId attribute. As the first member, it takes the first slot after the
      /// IDispatch methods.
      /// </summary>
      int Count { get; }
      /// <summary>
      /// The standard enumerator DispId, together with the custom marshaler, turns IEnumVARIANT
      /// into an IEnumerator so that foreach works.
      /// </summary>
      [TypeLibFunc(64)]
      [DispId(-4)]
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      [MethodImpl(MethodImplOptions.InternalCall)]
      new IEnumerator GetEnumerator();
      
      /// <summary>
      /// Visible defaults to true in C#, so Add("n", "Open", "1") sends true.
      /// </summary>
      [DispId(1610809348)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem Add([MarshalAs(UnmanagedType.BStr), In] string Name, [MarshalAs(UnmanagedType.BStr), In] string Caption, [MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool Visible = true);
      
      /// <summary>
      /// Before is a ref int, so callers pass a variable, which may come back changed.
      /// </summary>
      [DispId(1610809349)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem Insert([MarshalAs(UnmanagedType.Interface), In] CMenuItem MenuItem, [In] [Out] ref int Before);
      
      [DispId(1610809350)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void AddMenuItem([MarshalAs(UnmanagedType.Interface), In] [Out] ref CMenuItem MenuItem);
      
      [DispId(1610809351)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem CreateMenuItem([MarshalAs(UnmanagedType.BStr), In] string Name, [MarshalAs(UnmanagedType.BStr), In] string Caption, [MarshalAs(UnmanagedType.BStr), In] string Value, [In] bool Visible = true);
      
      /// <summary>
      /// The index is a VARIANT passed by ref, so callers box it first: object i = 2; Remove(ref
      /// i);.
      /// </summary>
      [DispId(1610809352)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Remove([MarshalAs(UnmanagedType.Struct), In] [Out] ref object Index);
      
      [DispId(1610809353)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Clear();
      
      [DispId(1610809354)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem Display([In] int hWnd);
      
      /// <summary>
      /// Here x and Y are floats, while DisplayXPEx takes ints.
      /// </summary>
      [DispId(1610809355)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem DisplayMenu([In] int hWnd, [In] float x, [In] float Y);
      
      [DispId(1610809356)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem DisplayXP();
      
      [DispId(1610809357)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CMenuItem DisplayXPEx([In] int x, [In] int Y);
      
      [DispId(1610809360)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Sort();
   }
}
