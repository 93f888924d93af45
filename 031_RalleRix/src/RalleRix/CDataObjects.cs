/*
 * Enumerable COM interface over _CDataObjects; new CDataObjects() creates a CDataObjectsClass, and
 * IEnumerable lets foreach walk it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CDataObjectsClass))]
    [Guid("5B5A3F69-7883-5E31-B885-B872B5F549EC")]
    [ComImport]
    public interface CDataObjects : _CDataObjects, IEnumerable
    {
    }
}
