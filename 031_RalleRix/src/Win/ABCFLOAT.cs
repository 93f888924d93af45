/*
 * Float version of ABC: three floats, 12 bytes, in sequential layout.
 */
namespace Win
{
    using System.Runtime.InteropServices;

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct ABCFLOAT
    {
        public float abcfA;
        public float abcfB;
        public float abcfC;
    }
}
