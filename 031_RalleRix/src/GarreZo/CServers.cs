/*
 * new CServers() builds a CServersClass; enumerating it with foreach yields items as object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace GarreZo
{
    [CoClass(typeof(CServersClass))]
    [Guid("9C80ED97-69BD-4E68-BA92-00ED43D17C17")]
    [ComImport]
    public interface CServers : _CServers, IEnumerable
    {
    }
}
