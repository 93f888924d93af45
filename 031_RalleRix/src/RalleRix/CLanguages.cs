/*
 * Imported COM interface over _CLanguages; lacking a CoClass, it cannot be constructed with new.
 */
using System.Runtime.InteropServices;

namespace RalleRix
{
    [Guid("68B75E9C-9BFB-44BD-BC61-928B6C2EE34B")]
    [ComImport]
    public interface CLanguages : _CLanguages
    {
    }
}
