/*
 * Declares the COM collection interface for CFormAdvFeature items, which managed code can
 * enumerate, look up by string key, add to, insert into, remove from and clear. Each call is
 * forwarded to the COM object. Early-bound calls use the vtable slot set by declaration order, so
 * the members must keep their order.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
   [Guid("62D644FF-5F3D-43D9-B532-8AF0F9C11BA4")]
   [TypeLibType(4304)]
   [ComImport]
   public interface _CFormAdvFeatures : IEnumerable
   {
      /// <summary>
      /// DispId -4 is the standard enumerator id. The custom marshaler wraps the returned
      /// IEnumVARIANT as an IEnumerator, so foreach works on the collection. The new modifier hides
      /// the inherited IEnumerable member.
      /// </summary>
      [DispId(-4)]
      [TypeLibFunc(64)]
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      [MethodImpl(MethodImplOptions.InternalCall)]
      new IEnumerator GetEnumerator();
      
      [DispId(1610809346)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CFormAdvFeature FindItem([MarshalAs(UnmanagedType.BStr), In] string Key);
      
      [DispId(1610809347)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CFormAdvFeature Add();
      
      /// <summary>
      /// Every parameter is optional. Omitted strings arrive empty, Visible and Enabled arrive
      /// true, and Checked, Highlighted and IsSeparator arrive false, so CreateFormAdvFeature("k",
      /// "Open") sends Visible = true. The IDispatchConstant picture goes as an empty dispatch
      /// value when left out.
      /// </summary>
      [DispId(1610809348)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CFormAdvFeature CreateFormAdvFeature([MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Key, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Text, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Value, [In, Optional, DefaultParameterValue(true)] bool Visible, [In, Optional, DefaultParameterValue(true)] bool Enabled, [In, Optional, DefaultParameterValue(false)] bool Checked, [In, Optional, DefaultParameterValue(false)] bool Highlighted, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string Shortcut, [In, Optional, DefaultParameterValue(false)] bool IsSeparator, [MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] StdPicture PictureBase);
      
      /// <summary>
      /// Before is passed by value here, unlike the ref position taken by CMenuItems.Insert.
      /// </summary>
      [DispId(1610809349)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CFormAdvFeature Insert([MarshalAs(UnmanagedType.Interface), In] CFormAdvFeature FormAdvFeature, [In] int Before);
      
      [DispId(1610809350)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void AddFormAdvFeature([MarshalAs(UnmanagedType.Interface), In] CFormAdvFeature FormAdvFeature);
      
      /// <summary>
      /// The index travels as a VARIANT, so either a number or a string marshals.
      /// </summary>
      [DispId(1610809351)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);
      
      [DispId(1610809352)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void Clear();
   }
}
