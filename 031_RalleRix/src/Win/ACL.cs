/*
 * ACL header with Pack=2: two bytes and three shorts give 8 bytes with no padding.
 */
namespace Win
{
    using System.Runtime.InteropServices;

    [StructLayout(LayoutKind.Sequential, Pack=2)]
    public struct ACL
    {
        public byte AclRevision;
        public byte Sbz1;
        public short AclSize;
        public short AceCount;
        public short Sbz2;
    }
}
