/*
 * Maps the seven outgoing COM events of the segment handler onto .NET events;
 * __CDefSegHandler_EventProvider links each subscription to the __CDefSegHandler source interface,
 * and ComVisible(false) keeps this view out of COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComEventInterface(typeof(__CDefSegHandler), typeof(__CDefSegHandler_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CDefSegHandler_Event
    {
        /// <summary>
        /// RequestAccountIds, RequestValidationProgressStatus and RequestSectionMemberValue hand
        /// their data back to the raiser through ref arguments, while SegmentValidationFailed only
        /// passes a section name in.
        /// </summary>
        event __CDefSegHandler_RequestAccountIdsEventHandler RequestAccountIds;
        event __CDefSegHandler_RequestValidationProgressStatusEventHandler RequestValidationProgressStatus;
        event __CDefSegHandler_RequestSegmentValueEventHandler RequestSegmentValue;
        event __CDefSegHandler_RequestDetailCountEventHandler RequestDetailCount;
        event __CDefSegHandler_RequestSectionMemberValueEventHandler RequestSectionMemberValue;
        event __CDefSegHandler_SetUnboundDefaultSegmentEventHandler SetUnboundDefaultSegment;
        event __CDefSegHandler_SegmentValidationFailedEventHandler SegmentValidationFailed;
    }
}
