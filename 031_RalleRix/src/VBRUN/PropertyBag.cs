/*
 * Writing new PropertyBag() creates the PropertyBagClass coclass and types it by this interface,
 * which exposes _PropertyBag's members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VBRUN
{
    [CoClass(typeof(PropertyBagClass))]
    [Guid("4495AD01-C993-11D1-A3E4-00A0C90AEA82")]
    [ComImport]
    public interface PropertyBag : _PropertyBag
    {
    }
}
