/*
 * Three options from 0 to 2; the default value 0 is prProcessOnce.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("5970DAD1-4608-43E5-9FA8-4C64BE308D40")]
    public enum ProcessRecordsEnum
   {
      prProcessOnce,
      prProcessModified,
      prProcessAll
   }
}
