/*
 * Holds a search record. psz is marshaled as a pointer to a native string, not as inline text, so
 * the struct keeps a fixed size.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LVFINDINFO
    {
        public int flags;
        public string psz;
        public int lParam;
        public int ptX;
        public int ptY;
        public int vkDirection;
    }
}
