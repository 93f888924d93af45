/*
 * rdFirst is 0, so the first four values are one less than their ordinal, and rdLast is 4.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("9BEA123B-8FB2-4CA6-A736-01686AAB23BB")]
    public enum RelativeDayEnum
   {
      rdFirst,
      rdSecond,
      rdThird,
      rdFourth,
      rdLast
   }
}
