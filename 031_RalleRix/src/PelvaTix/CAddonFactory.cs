/*
 * Lets C# write new CAddonFactory() to create CAddonFactoryClass, reaching it only through the
 * members of _CAddonFactory.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CAddonFactoryClass))]
    [Guid("7FDAD6B6-D975-47B9-BFFC-B9D37A966538")]
    [ComImport]
    public interface CAddonFactory : _CAddonFactory
    {
    }
}
