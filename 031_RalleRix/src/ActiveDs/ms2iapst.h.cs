/*
 * Declares OLE Automation type-description records and enumerations as used when reading type
 * libraries. Records nest by value: a function or variable description holds a tagELEMDESC, which
 * holds a tagTYPEDESC and a tagPARAMDESC. Parameter lists, error-code lists, array bounds and
 * default-value blocks stay behind IntPtr fields, and the caller walks them with Marshal. The enum
 * values cross the boundary, not the order in which the members are written.
 */
namespace ActiveDs
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// rgbounds points to cDims consecutive tagSAFEARRAYBOUND entries, one per dimension.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4), ComConversionLoss]
    public struct tagARRAYDESC
    {
        public tagTYPEDESC tdescElem;
        public ushort cDims;
        [ComConversionLoss]
        public IntPtr rgbounds;
    }

    public enum tagCALLCONV
    {
        /// <summary>
        /// Members are listed out of numeric order. CC_MSCPASCAL and CC_PASCAL share the value 2,
        /// so formatting a 2 yields only one of those names, and comparisons cannot tell the two
        /// apart.
        /// </summary>
        CC_FASTCALL = 0,
        CC_CDECL = 1,
        CC_MAX = 9,
        CC_MPWCDECL = 7,
        CC_MPWPASCAL = 8,
        CC_MSCPASCAL = 2,
        CC_PASCAL = 2,
        CC_STDCALL = 4,
        CC_SYSCALL = 6,
        CC_MACPASCAL = 3,
        CC_FPFASTCALL = 5
    }

    public enum tagDESCKIND
    {
        DESCKIND_FUNCDESC = 1,
        DESCKIND_IMPLICITAPPOBJ = 4,
        DESCKIND_MAX = 5,
        DESCKIND_NONE = 0,
        DESCKIND_TYPECOMP = 3,
        DESCKIND_VARDESC = 2
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagELEMDESC
    {
        public tagTYPEDESC tdesc;
        public tagPARAMDESC paramdesc;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), ComConversionLoss]
    public struct tagFUNCDESC
    {
        public int memid;
        [ComConversionLoss]
        public IntPtr lprgscode;
        /// <summary>
        /// Points to an unmanaged array of cParams tagELEMDESC entries; lprgscode likewise points
        /// to cScodes error codes. Neither array is copied into managed memory.
        /// </summary>
        [ComConversionLoss]
        public IntPtr lprgelemdescParam;
        public tagFUNCKIND funckind;
        public tagINVOKEKIND invkind;
        public tagCALLCONV callconv;
        public short cParams;
        public short cParamsOpt;
        /// <summary>
        /// This is the function's byte offset in the virtual function table.
        /// </summary>
        public short oVft;
        public short cScodes;
        public tagELEMDESC elemdescFunc;
        public ushort wFuncFlags;
    }

    public enum tagFUNCKIND
    {
        FUNC_DISPATCH = 4,
        FUNC_NONVIRTUAL = 2,
        FUNC_PUREVIRTUAL = 1,
        FUNC_STATIC = 3,
        FUNC_VIRTUAL = 0
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagIDLDESC
    {
        [ComAliasName("ActiveDs.ULONG_PTR")]
        public uint dwReserved;
        public ushort wIDLFlags;
    }

    public enum tagINVOKEKIND
    {
        /// <summary>
        /// Each kind is a distinct power of two.
        /// </summary>
        INVOKE_FUNC = 1,
        INVOKE_PROPERTYGET = 2,
        INVOKE_PROPERTYPUT = 4,
        INVOKE_PROPERTYPUTREF = 8
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), ComConversionLoss]
    public struct tagPARAMDESC
    {
        [ComConversionLoss]
        public IntPtr pparamdescex;
        public ushort wParamFlags;
    }

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct tagPARAMDESCEX
    {
        public uint cBytes;
        /// <summary>
        /// UnmanagedType.Struct marshals the object as an inline VARIANT. A VARIANT holds
        /// eight-byte members, and Pack=8 lets them keep that alignment.
        /// </summary>
        [MarshalAs(UnmanagedType.Struct)]
        public object varDefaultValue;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagSAFEARRAYBOUND
    {
        /// <summary>
        /// lLbound is the lowest valid index and cElements the count. For example, cElements 3 with
        /// lLbound 1 covers indices 1, 2 and 3.
        /// </summary>
        public uint cElements;
        public int lLbound;
    }

    public enum tagSYSKIND
    {
        SYS_WIN16 = 0,
        SYS_WIN32 = 1,
        SYS_MAC = 2,
        SYS_WIN64 = 3
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagTLIBATTR
    {
        public System.Guid GUID;
        public uint lcid;
        public tagSYSKIND syskind;
        public ushort wMajorVerNum;
        public ushort wMinorVerNum;
        public ushort wLibFlags;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagTYPEATTR
    {
        public System.Guid GUID;
        public uint lcid;
        public uint dwReserved;
        public int memidConstructor;
        public int memidDestructor;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string lpstrSchema;
        public uint cbSizeInstance;
        public tagTYPEKIND typekind;
        public ushort cFuncs;
        public ushort cVars;
        public ushort cImplTypes;
        public ushort cbSizeVft;
        public ushort cbAlignment;
        public ushort wTypeFlags;
        public ushort wMajorVerNum;
        public ushort wMinorVerNum;
        public tagTYPEDESC tdescAlias;
        public tagIDLDESC idldescType;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagTYPEDESC
    {
        /// <summary>
        /// vt, stored after the union, decides which member of the union is meaningful.
        /// </summary>
        public __MIDL_IOleAutomationTypes_0005 __MIDL_0008;
        public ushort vt;
    }

    public enum tagTYPEKIND
    {
        /// <summary>
        /// TKIND_MAX is one past the highest kind, TKIND_UNION at 7.
        /// </summary>
        TKIND_ALIAS = 6,
        TKIND_COCLASS = 5,
        TKIND_DISPATCH = 4,
        TKIND_ENUM = 0,
        TKIND_INTERFACE = 3,
        TKIND_MAX = 8,
        TKIND_MODULE = 2,
        TKIND_RECORD = 1,
        TKIND_UNION = 7
    }

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagVARDESC
    {
        public int memid;
        [MarshalAs(UnmanagedType.LPWStr)]
        public string lpstrSchema;
        public __MIDL_IOleAutomationTypes_0006 __MIDL_0009;
        public tagELEMDESC elemdescVar;
        public ushort wVarFlags;
        /// <summary>
        /// In OLE Automation, varkind selects which reading of the __MIDL_0009 union applies to
        /// this variable.
        /// </summary>
        public tagVARKIND varkind;
    }

    public enum tagVARKIND
    {
        VAR_CONST = 2,
        VAR_DISPATCH = 3,
        VAR_PERINSTANCE = 0,
        VAR_STATIC = 1
    }
}
