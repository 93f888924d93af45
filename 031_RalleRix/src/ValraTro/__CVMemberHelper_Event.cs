/*
 * Exposes one event, RetrieveLcidForDescriptionXml, on a hidden interface that is kept out of COM,
 * so only managed code subscribes to it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CVMemberHelper_Event
    {
        event __CVMemberHelper_RetrieveLcidForDescriptionXmlEventHandler RetrieveLcidForDescriptionXml;
    }
}
