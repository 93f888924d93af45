/*
 * Three 32-bit ints laid out in declared order, twelve bytes in all.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [StructLayout(LayoutKind.Sequential)]
    public struct SECURITY_ATTRIBUTES
    {
        public int nLength;
        public int lpSecurityDescriptor;
        public int bInheritHandle;
    }
}
