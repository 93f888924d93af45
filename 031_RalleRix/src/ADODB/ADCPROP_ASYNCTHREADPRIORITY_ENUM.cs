/*
 * Asynchronous thread priority codes from lowest 1 to highest 5. The members are declared out of
 * numeric order.
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("0000054B-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_ASYNCTHREADPRIORITY_ENUM
    {
        adPriorityBelowNormal = 2,
        adPriorityAboveNormal = 4,
        adPriorityHighest = 5,
        adPriorityNormal = 3,
        adPriorityLowest = 1
    }
}
