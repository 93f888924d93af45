/*
 * new CMenuItems() makes a CMenuItemsClass that is enumerable and is also typed as
 * __CMenuItems_Event and PelbeVan._ISubclass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using PelbeVan;
using System.Collections;

namespace LormeVio
{
    [CoClass(typeof(CMenuItemsClass))]
    [Guid("C1BA2D51-4EA3-405D-B583-10C1A0795F1F")]
    [ComImport]
    public interface CMenuItems : _CMenuItems, __CMenuItems_Event, _ISubclass, IEnumerable
    {
    }
}
