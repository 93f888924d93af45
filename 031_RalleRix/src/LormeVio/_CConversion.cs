using System;

using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CConversionClass</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("3232224D-A98D-4DDC-A699-1A6312E7CACF")]
  public interface _CConversion {
    /// <summary>
    /// Converts a decimal value into a binary value.
    /// </summary>
    /// <param name="Value">The value to convert into binary.</param>
    /// <param name="MaxPower">Maximum power value.</param>
    /// <param name="SignValue">Tells if the value is signed or not.</param>
    /// <returns>A <c>String</c> containing the binary representation of the value passed.</returns>
    [DispId(1610809344)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String DecToBin([In] [MarshalAs(UnmanagedType.Struct)] Object Value, [In] Int32 MaxPower, [In] Boolean SignValue);

    /// <summary>
    /// Converts a binary value as 1/0s to a decimal form.
    /// </summary>
    /// <param name="Value">The binary value.</param>
    /// <param name="SignValue">Whether the binary value is signed.</param>
    /// <returns>A <c>Variant</c> numeric value representing the converted value type.</returns>
    [DispId(1610809345)]
    [return: MarshalAs(UnmanagedType.Struct)]
    Object BinToDec([In] [MarshalAs(UnmanagedType.BStr)] String Value, [In] Boolean SignValue);

    /// <summary>
    /// Converts a given value into a Base24 literal value.
    /// </summary>
    /// <param name="Value">The source value.</param>
    /// <param name="MinLength">Minimal length of the output.</param>
    /// <returns>The Base24 literal representing the value given.</returns>
    [DispId(1610809346)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String LongToBase24([In] Int32 Value, [In] Int32 MinLength);

    /// <summary>
    /// Converts a given Base24 literal value into a long integer value.
    /// </summary>
    /// <param name="Value">Base24 literal.</param>
    /// <returns>The long integer value of the Base24 literal.</returns>
    [DispId(1610809347)]
    Int32 Base24ToLong([In] [MarshalAs(UnmanagedType.BStr)] String Value);

    /// <summary>
    /// Maps a long integer value into a given arithmetic base.
    /// </summary>
    /// <param name="Value">Source value to map.</param>
    /// <param name="Base">Base value to map the value at.</param>
    /// <returns>The literal representation of the long integer in the given base.</returns>
    [DispId(1610809348)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String LongToBase([In] Int32 Value, [In] Int32 Base);

    /// <summary>
    /// Translates a string of bits to a string of 8-bit ANSI characters, with each character representing a byte.
    /// </summary>
    /// <param name="Binary">Binary string bits.</param>
    /// <param name="SignValues">Tells whether to treat the chars as signed or unsigned values.</param>
    /// <returns>ANSI string translated from the bits.</returns>
    [DispId(1610809349)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String BinaryToAscii([In] [MarshalAs(UnmanagedType.BStr)] String Binary, [In] Boolean SignValues);

    /// <summary>
    /// Translates a string into a sequence of bits.
    /// </summary>
    /// <param name="Ascii">String value.</param>
    /// <returns>The string of bits.</returns>
    [DispId(1610809350)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String AsciiToBinary([In] [MarshalAs(UnmanagedType.BStr)] String Ascii);

    /// <summary>
    /// Maps a hexadecimal string to Base24 pairs.
    /// </summary>
    /// <param name="HexValue">The input hex string.</param>
    /// <returns>A base24 encoded literal.</returns>
    [DispId(1610809351)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String MapHexToBase24Pairs([In] [MarshalAs(UnmanagedType.BStr)] String HexValue);

    /// <summary>
    /// Maps a sequence of Base-24 literals to a hexadecimal buffer.
    /// </summary>
    /// <param name="Value">Base24 pairs to map.</param>
    /// <returns>Hexadecimal binary values.</returns>
    [DispId(1610809352)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String MapBase24ToHexPairs([In] [MarshalAs(UnmanagedType.BStr)] String Value);

    /// <summary>
    /// Returns a check digit for a given Base24 value.
    /// </summary>
    /// <param name="Value">Base24 value without the check digit.</param>
    /// <returns>Check digit value.</returns>
    [DispId(1610809353)]
    Int32 GetCheckDigit([In] [MarshalAs(UnmanagedType.BStr)] String Value);

    /// <summary>
    /// Converts a Base24 literal value into a Base16 binary literal.
    /// </summary>
    /// <param name="Base24Value">A string containing the Base24 literal without the check digit.</param>
    /// <returns>A hexadecimal encoded literal.</returns>
    [DispId(1610809354)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String Base24ToBin([In] [MarshalAs(UnmanagedType.BStr)] String Base24Value);

    /// <summary>
    /// Maps a Base24 string with or without check digit to a Base16 binary literal.
    /// </summary>
    /// <param name="Base24Value">Base24 literal to parse.</param>
    /// <param name="UseCheckDigit">Whether to parse a literal value as with (or without) check digit.</param>
    /// <returns>A binary (hex) string parsed from the Base24 value.</returns>
    [DispId(1610809355)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String Base24ToBinEx([In] [MarshalAs(UnmanagedType.BStr)] String Base24Value, [In] Boolean UseCheckDigit = false);

    /// <summary>
    /// Encodes a string of 8-bit ANSI characters with each character representing a byte.
    /// </summary>
    /// <param name="BinValue">A string of 8-bit ANSI characters to encode.</param>
    /// <returns>A Base24 encoded literal.</returns>
    [DispId(1610809356)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String BinToBase24([In] [MarshalAs(UnmanagedType.BStr)] String BinValue);

    /// <summary>
    /// Encodes a string of 8-bit ANSI characters with each character representing a byte.
    /// </summary>
    /// <param name="BinValue">Value to convert.</param>
    /// <param name="UseCheckDigit">Whether a check digit is added to the base24 literal returned.</param>
    /// <returns>A Base24 encoded literal.</returns>
    [DispId(1610809357)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String BinToBase24Ex([In] [MarshalAs(UnmanagedType.BStr)] String BinValue, [In] [Optional] Boolean UseCheckDigit);

    /// <summary>
    /// Converts a binary string into a sequence of hexadecimal characters.
    /// </summary>
    /// <param name="BinValue">Input literal in binary.</param>
    /// <returns>The hexadecimal literal.</returns>
    [DispId(1610809358)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String BinToHex([In] [MarshalAs(UnmanagedType.BStr)] String BinValue);

    /// <summary>
    /// Converts a hex string to a binary string.
    /// </summary>
    /// <param name="HexValue">Hexadecimal value.</param>
    /// <returns>The hexadecimal converted value in binary.</returns>
    [DispId(1610809359)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String HexToBin([In] [MarshalAs(UnmanagedType.BStr)] String HexValue);
  }
}
