/*
 * Lets C# code write new CAttachHistory(), which COM interop turns into a CAttachHistoryClass
 * instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CAttachHistoryClass))]
    [Guid("5EB1E7CD-66B4-44E2-A05A-E99E4F8474FE")]
    [ComImport]
    public interface CAttachHistory : _CAttachHistory
    {
    }
}
