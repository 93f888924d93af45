/*
 * Values 0 to 2, with rhNone as the default 0.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("AAB63740-279D-41E8-ACB9-A06130AA3147")]
    public enum RecordHandlingEnum
   {
      rhNone,
      rhSingle,
      rhBatch
   }
}
