/*
 * Writing new CDataObjOutlooks() creates a CDataObjOutlooksClass whose _CDataObjOutlooks members
 * are joined by IEnumerable, so the collection can be walked with foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CDataObjOutlooksClass))]
    [Guid("0D0165C5-B7CE-481E-B2A6-ACF98B369F34")]
    [ComImport]
    public interface CDataObjOutlooks : _CDataObjOutlooks, System.Collections.IEnumerable
    {
    }
}
