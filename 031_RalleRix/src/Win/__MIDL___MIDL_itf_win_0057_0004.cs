/*
 * Two int fields, laid out sequentially with 4-byte packing for native interop.
 */
using System.Runtime.InteropServices;
namespace Win
{
[StructLayout(LayoutKind.Sequential, Pack = 4)]
public struct __MIDL___MIDL_itf_win_0057_0004
{
public int ViewMode;
public int fFlags;
}
}
