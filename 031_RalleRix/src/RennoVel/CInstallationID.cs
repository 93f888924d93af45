/*
 * CoClass-backed COM interface: `new CInstallationID()` creates a CInstallationIDClass exposing
 * _CInstallationID.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CInstallationIDClass))]
    [Guid("CA1D3E18-4CE4-4953-A542-5FCAAB457AB2")]
    [ComImport]
    public interface CInstallationID : _CInstallationID
    {
    }
}
