/*
 * Creatable wrapper interface: new CServer() yields a CServerClass exposing only _CServer members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CServerClass))]
    [Guid("72C6F0AF-F93A-474C-B246-A306F006C538")]
    [ComImport]
    public interface CServer : _CServer
    {
    }
}
