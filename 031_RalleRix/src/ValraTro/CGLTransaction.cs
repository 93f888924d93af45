/*
 * Writing new CGLTransaction() creates a CGLTransactionClass and returns it through this
 * interface; all of its members are inherited from _CGLTransaction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CGLTransactionClass))]
    [Guid("6B52A282-7E74-48D7-9374-C48EC0949F94")]
    [ComImport]
    public interface CGLTransaction : _CGLTransaction
    {
    }
}
