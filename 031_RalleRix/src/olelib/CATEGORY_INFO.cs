/*
 * Sequential interop struct: an int, then the name marshaled inline as a fixed 260-character
 * buffer.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [StructLayout(LayoutKind.Sequential)]
    public struct CATEGORY_INFO
    {
        public int cif;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 260)] public string wszName;
    }
}
