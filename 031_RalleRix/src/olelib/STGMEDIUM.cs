/*
 * Three 32-bit ints in declared order, twelve bytes, for interop.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [StructLayout(LayoutKind.Sequential)]
    public struct STGMEDIUM
    {
        public int tymed;
        public int data;
        public int pUnkForRelease;
    }
}
