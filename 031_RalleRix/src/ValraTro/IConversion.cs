/*
 * Makes new IConversion() create an IConversionClass, used through ValraTro._IConversion's
 * members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(IConversionClass))]
    [Guid("D5D6BC56-485B-4CA7-A81C-D7DB2F16EE8E")]
    [ComImport]
    public interface IConversion : ValraTro._IConversion
    {
    }
}
