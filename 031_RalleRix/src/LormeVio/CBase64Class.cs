/*
 * COM class wrapper whose two extern string methods are carried out entirely by the COM object;
 * managed code only marshals the strings across.
 */
namespace LormeVio {
    using System;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using stdole;
    using System.Runtime.CompilerServices;
    using System.CodeDom.Compiler;
    using System.Security.Permissions;
    using Microsoft.Win32;
    using System.Collections;
    using System.Reflection;
    
    
    /// <summary>
    /// No class interface is generated, so callers reach Encode and Decode only through _CBase64 or
    /// CBase64.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("7C97007D-A036-4E7F-936F-82CC81EFADFD")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CBase64Class : _CBase64, CBase64 {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809344)]
        public virtual extern System.String Encode([MarshalAs(UnmanagedType.BStr), In()] System.String Value);
        /// <summary>
        /// Input and result are both BSTRs; each call returns a new managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809345)]
        public virtual extern System.String Decode([MarshalAs(UnmanagedType.BStr), In()] System.String Value);
    }
}
