/*
 * COM interface CEncrypt over _CEncrypt; new CEncrypt() creates a CEncryptClass object through
 * CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace NorriTo
{
    [CoClass(typeof(CEncryptClass))]
    [Guid("A4E748D5-1254-4648-B0FD-6C1FD5CFC3DC")]
    [ComImport]
    public interface CEncrypt : _CEncrypt
    {
    }
}
