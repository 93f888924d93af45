/*
 * COM interface joining _CSynchronizationHelper with LormeVio._ISyncAction; because of the CoClass
 * attribute, new CSynchronizationHelper() creates a CSynchronizationHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using SysaFen;
using LormeVio;
using RalleRix;
using VBA;

namespace RalleRix
{
    [CoClass(typeof(CSynchronizationHelperClass))]
    [Guid("71CE6200-EED7-4B48-A72E-A4CAA0B458ED")]
    [ComImport]
    public interface CSynchronizationHelper : _CSynchronizationHelper, LormeVio._ISyncAction
    {
    }
}
