/*
 * Lists the picture kinds passed to LoadResPicture; implicit numbering gives ptBitmap the value 2
 * and ptCursor the value 3.
 */
using System;
using System.Runtime.InteropServices;

namespace DynaResource
{
    [Guid("63B371F5-EAE9-46FC-85E8-584008DCD3EF")]
    public enum PicType
    {
        ptIcon = 1,
        ptBitmap,
        ptCursor
    }
}
