/*
 * Empty base of IContext, whose only member is the Context string.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("927E84FC-E657-51E4-ACD9-C6D1C1FABD69")]
    public interface _IContext
    {
    }
}
