/*
 * Wraps a COM helper that reads and sets a per-server flag keyed by an int ServerID.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), Guid("7A59246C-76F0-454D-B22A-E8B27C3A4B2F"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
   public class CUtilsClass : _CUtils, CUtils
   {
      [DispId(0x60030000)]
      public virtual extern bool IsServerUpdateRequired([In] int ServerID);
      [DispId(0x60030001)]
      public virtual extern void SetServerUpdateRequired([In] int ServerID, [In] bool Value);
   }
}
