/*
 * new IRefreshMembers() creates an IRefreshMembersClass that foreach can iterate, with the
 * _IRefreshMembers members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IRefreshMembersClass))]
    [Guid("64565928-A1D3-4F22-94CA-F102651E90BF")]
    [ComImport]
    public interface IRefreshMembers : global::EvmeVio._IRefreshMembers, global::System.Collections.IEnumerable
    {
    }
}
