/*
 * Hidden managed interface with one event whose handlers can supply an ISelectCompany object by
 * reference.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CComOnlyEvents_Event
    {
        event __CComOnlyEvents_RequestSelectCompanyFormEventHandler RequestSelectCompanyForm;
    }
}
