/*
 * COM interface joining _CDatabase, __CDatabase_Event and LormeVio._ISyncAction; new CDatabase()
 * creates a CDatabaseClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CDatabaseClass))]
    [Guid("773D05E4-BA22-428A-A14F-9FC52F30B7DB")]
    [ComImport]
    public interface CDatabase : _CDatabase, __CDatabase_Event, LormeVio._ISyncAction
    {
    }
}
