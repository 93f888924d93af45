/*
 * Mirrors native records used by directory search and object lookup, so they can be passed to COM
 * calls or read back from them. Fields are laid out in declaration order, so each struct's field
 * order and packing must match the native layout; moving a field shifts every offset after it.
 * String fields cross as pointers to null-terminated UTF-16 text. IntPtr fields are not followed
 * by the runtime and must be read with Marshal.
 */
namespace ActiveDs
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct _ads_object_info
    {
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszRDN;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszObjectDN;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszParentDN;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszSchemaDN;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszClassName;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct _ads_sortkey
    {
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszAttrType;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszReserved;
        /// <summary>
        /// This is a single signed byte after two pointers. With Pack=4 the struct's total size is
        /// rounded up to a multiple of four.
        /// </summary>
        public sbyte fReverseorder;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), ComConversionLoss]
    public struct _ads_vlv
    {
        public uint dwBeforeCount;
        public uint dwAfterCount;
        public uint dwOffset;
        public uint dwContentCount;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszTarget;
        public uint dwContextIDLength;
        [ComConversionLoss]
        public IntPtr lpContextID;
    }

    /// <summary>
    /// Unlike the Pack=4 structs above, Pack=8 lets members of the union field keep eight-byte
    /// alignment. ads_searchpref_info embeds this struct by value and also uses Pack=8.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct _adsvalue
    {
        [ComAliasName("ActiveDs.ADSTYPEENUM")]
        public ADSTYPEENUM dwType;
        public __MIDL___MIDL_itf_ads_0000_0017 __MIDL_0010;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), ComConversionLoss]
    public struct ads_search_column
    {
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pszAttrName;
        [ComAliasName("ActiveDs.ADSTYPEENUM")]
        public ADSTYPEENUM dwADsType;
        /// <summary>
        /// The runtime leaves this pointer alone, so the values it refers to must be read by hand.
        /// For example, call Marshal.PtrToStructure once per entry, up to dwNumValues entries of
        /// _adsvalue.
        /// </summary>
        [ComConversionLoss]
        public IntPtr pADsValues;
        public uint dwNumValues;
        public IntPtr hReserved;
    }

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct ads_searchpref_info
    {
        [ComAliasName("ActiveDs.ADS_SEARCHPREF_ENUM")]
        public ADS_SEARCHPREF_ENUM dwSearchPref;
        public _adsvalue vValue;
        [ComAliasName("ActiveDs.ADS_STATUSENUM")]
        public ADS_STATUSENUM dwStatus;
    }
}
