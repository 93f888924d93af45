/*
 * Declares GetMessage, whose SectionName C# fills in at the call site when omitted.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("F1B4B2F3-8C83-5A69-AE63-75553683AC2F")]
    public interface IDataValidationError
    {
        string GetMessage(string SectionName = "");
    }
}
