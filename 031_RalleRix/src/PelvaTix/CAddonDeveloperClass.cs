/*
 * Declares a COM class for add-on developer data that can be created with new; every member is an
 * extern InternalCall forwarded to the COM object, so no logic runs in managed code. It has four
 * read-write string properties and two read-only Encrypted properties. Like the add-on identity
 * class, it implements _IXMLSerializable, with the XML element passed by ref in both directions.
 */
namespace PelvaTix {
    using System;
    using System.Runtime.InteropServices;
    using EvmeVio;
    using LormeVio;
    using MSXML2;
    
    /// <summary>
    /// The attributes make the class creatable by CLSID and keep all members behind the listed
    /// interfaces. Besides the PelvaTix interfaces, it also implements EvmeVio.IAddonDeveloper, so
    /// an instance can be passed wherever that interface is expected.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("E1BD327B-670A-447F-83C0-276D89269D90")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CAddonDeveloperClass : _CAddonDeveloper, CAddonDeveloper, _IXMLSerializable, _IAddonDeveloper, EvmeVio.IAddonDeveloper {
        /// <summary>
        /// Each property read or write is a COM call marshaled as a BSTR, and the value is held
        /// only by the COM object.
        /// </summary>
        public virtual extern string DevCode { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern string DevPrefix { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern string Author { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern string Website { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// EncryptedDevCode and EncryptedDevPrefix have getters only, so managed code can read them
        /// but never assign them.
        /// </summary>
        public virtual extern string EncryptedDevCode { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string EncryptedDevPrefix { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        
        
        /// <summary>
        /// Element is in/out, so the caller's variable may point to a different element afterward,
        /// and the returned element need not be the same object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        
        /// <summary>
        /// The COM object reads the element passed in and may also replace the caller's variable,
        /// since the parameter is in/out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
