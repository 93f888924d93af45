/*
 * Sequential struct with 4-byte packing: argument and named-argument arrays held as raw pointers,
 * each with its count.
 */
using System;
using System.Runtime.InteropServices;
namespace Win
{
[StructLayout(LayoutKind.Sequential, Pack = 4)]
[ComConversionLossAttribute()]
public struct _userDISPPARAMS
{
[ComConversionLossAttribute()]
public IntPtr rgvarg;
[ComConversionLossAttribute()]
public IntPtr rgdispidNamedArgs;
public int cArgs;
public int cNamedArgs;
}
}
