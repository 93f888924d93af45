/*
 * The form show styles: 0 returns at once, and 1 blocks until the form closes.
 */
using System;
using System.Runtime.InteropServices;

namespace VBRUN
{
    public enum FormShowConstants
    {
        vbModeless = 0,
        vbModal = 1,
    }
}
