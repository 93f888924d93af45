/*
 * Sixteen-byte struct: a 16-bit vt tag, three reserved shorts, two reserved ints.
 */
using System.Runtime.InteropServices;
namespace Win
{
[StructLayout(LayoutKind.Sequential, Pack = 4)]
public struct userVARIANT
{
public short vt;
public short wReserved1;
public short wReserved2;
public short wReserved3;
public int dwReserved1;
public int dwReserved2;
}
}
