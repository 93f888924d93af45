/*
 * Status values passed by ref through the connection events. They start at 1, so 0 is not a
 * member.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum EventStatusEnum
    {
        adStatusOK = 1,
        adStatusErrorsOccurred = 2,
        adStatusCantDeny = 3,
        adStatusCancel = 4,
        adStatusUnwantedEvent = 5,
    }
}
