/*
 * Two z-order moves: 0 brings an object to the front, 1 sends it to the back.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4C1-FAC9-11CF-8425-00A0C9110056")]
    public enum ZOrderConstants
    {
        vbBringToFront = 0,
        vbSendToBack = 1
    }
}
