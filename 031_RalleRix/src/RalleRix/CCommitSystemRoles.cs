/*
 * Makes new CCommitSystemRoles() create a CCommitSystemRolesClass, which can also be handed
 * anywhere a LormeVio._ISyncAction is expected.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCommitSystemRolesClass))]
    [Guid("AC1A18FE-AADD-5096-9636-6B97681337E4")]
    [ComImport]
    public interface CCommitSystemRoles : _CCommitSystemRoles, LormeVio._ISyncAction
    {
    }
}
