#pragma warning disable 1591

namespace SydeTor
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;


    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("63A49A7D-7099-4837-B2AC-2FD05559F3DB")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDBAuthClass : _CDBAuth, CDBAuth
    {

        /// <summary>
        /// The document arrives as an MSXML IXMLDOMDocument2 interface pointer, while LoadFile
        /// receives only a BSTR file name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool LoadDocument([MarshalAs(UnmanagedType.Interface), In] MSXML2.IXMLDOMDocument2 Document);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern bool LoadFile([MarshalAs(UnmanagedType.BStr), In] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern void Save([MarshalAs(UnmanagedType.BStr), In] string FileName, [MarshalAs(UnmanagedType.BStr), In] string ServerName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern bool FindServer([MarshalAs(UnmanagedType.BStr), In] string ServerName);

        /// <summary>
        /// EncryptPassword and DecryptPassword each take one In-only BSTR named Key and return a
        /// new BSTR, so nothing is written back into the argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string EncryptPassword([MarshalAs(UnmanagedType.BStr), In] string Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DecryptPassword([MarshalAs(UnmanagedType.BStr), In] string Key);
    }
}
