/*
 * Lock types, where -1 means unspecified and no member has the value 0.
 */
using System;
using System.Runtime.InteropServices;

namespace ADODB
{
    public enum LockTypeEnum
    {
        adLockUnspecified = -1,
        adLockReadOnly = 1,
        adLockPessimistic = 2,
        adLockOptimistic = 3,
        adLockBatchOptimistic = 4,
    }
}
