/*
 * Exception details struct for interop: three strings marshal as BSTRs, two native pointers stay
 * raw IntPtr values, and scode marshals as an error code.
 */
using System;
using System.Runtime.InteropServices;
namespace Win
{
[StructLayout(LayoutKind.Sequential, Pack = 4)]
[ComConversionLossAttribute()]
public struct userEXCEPINFO
{
public short wCode;
public short wReserved;
[MarshalAs(UnmanagedType.BStr)]
public string bstrSource;
[MarshalAs(UnmanagedType.BStr)]
public string bstrDescription;
[MarshalAs(UnmanagedType.BStr)]
public string bstrHelpFile;
public int dwHelpContext;
[ComConversionLossAttribute()]
public IntPtr pvReserved;
[ComConversionLossAttribute()]
public IntPtr pfnDeferredFillIn;
[MarshalAs(UnmanagedType.Error)]
public int scode;
}
}
