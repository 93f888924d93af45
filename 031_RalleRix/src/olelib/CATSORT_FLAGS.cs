/*
 * Plain enum of two values, 0 and 1, not marked as flags.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    public enum CATSORT_FLAGS
    {
        CATSORT_DEFAULT = 0,
        CATSORT_NAME = 1,
    }
}
