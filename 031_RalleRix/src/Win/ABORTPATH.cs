/*
 * Record layout made only of an EMR header, with no extra fields.
 */
namespace Win
{
    using System.Runtime.InteropServices;

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct ABORTPATH
    {
        public EMR EMR;
    }
}
