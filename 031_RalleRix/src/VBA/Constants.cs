/*
 * Declares compile-time constants for line-break and control characters, plus one integer
 * constant.
 */
namespace VBA;

using System.Runtime.InteropServices;

[Guid("343DB180-2BCC-1069-82D4-00DD010EDFAA")]
public abstract class Constants
{
    public const int vbObjectError = -2147221504;
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbNullString = "";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbNullChar = "";
    /// <summary>
    /// vbCrLf and vbNewLine hold the same two characters, a carriage return followed by a line
    /// feed.
    /// </summary>
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbCrLf = "\r\n";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbNewLine = "\r\n";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbCr = "\r";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbLf = "\n";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbBack = "\b";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbFormFeed = "\f";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbTab = "\t";
    [MarshalAs(UnmanagedType.LPStr)]
    public const string vbVerticalTab = "\u000b";
}
