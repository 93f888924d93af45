/*
 * Carries a component record as sixteen ints, from dwSize through iPreferredTopPercent. These are
 * followed by three fixed-length strings that are embedded inline rather than held as pointers.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct COMPONENT
    {
        public int dwSize;
        public int dwID;
        public int iComponentType;
        public int fChecked;
        public int fDirty;
        public int fNoScroll;
        public int dwLeft;
        public int dwTop;
        public int dwWidth;
        public int dwHeight;
        public int izIndex;
        public int fCanResize;
        public int fCanResizeX;
        public int fCanResizeY;
        public int iPreferredLeftPercent;
        public int iPreferredTopPercent;
        /// <summary>
        /// ByValTStr copies each string into a buffer of SizeConst characters inside the struct.
        /// The two 2084-character fields and the 260-character name therefore dominate the
        /// marshaled size.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 2084)] public string wszSource;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 260)] public string wszFriendlyName;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 2084)] public string wszSubscribedURL;
    }
}
