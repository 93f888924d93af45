/*
 * Declares a COM interface that returns locale data chosen by LocaleInfoTypeEnum through three
 * methods, one of which also takes an explicit locale ID, plus a read-only UserDefaultLCID.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [TypeLibType(4304)]
   [Guid("3CAAC810-6FF5-4A5B-8982-4AA0212B84A2")]
   [ComImport]
   public interface _CLocaleInfo
   {
      /// <summary>
      /// Results come back as VARIANTs unboxed to object, so callers cast them to the type of the
      /// item they requested.
      /// </summary>
      [DispId(1610809346)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Struct)]
      object GetUserLocaleInfo([In] LocaleInfoTypeEnum LocaleInfoType);
      
      [DispId(1610809347)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Struct)]
      object GetSystemLocaleInfo([In] LocaleInfoTypeEnum LocaleInfoType);
      
      [DispId(1610809348)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Struct)]
      object GetSpecificLocaleInfo([In] int LocaleID, [In] LocaleInfoTypeEnum LocaleInfoType);
      
      /// <summary>
      /// Because it is declared last, its getter takes the vtable slot after the three methods.
      /// </summary>
      int UserDefaultLCID { get; }
   }
}
