/*
 * Declares the COM class behind SysaFen.CField. It exposes a read-write Value as the default
 * member, an original-value getter that takes an argument, and three type tests that each return a
 * bool. Each member forwards to the COM object, and values cross as VARIANTs converted to object.
 */
#pragma warning disable 1591

namespace SysaFen
{
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("7520A3EE-40D1-4C0C-9571-519D054D36F2")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class CFieldClass : SysaFen._CField, SysaFen.CField
    {

        /// <summary>
        /// DispId 0 makes Value the default member, so late-bound callers that use the field object
        /// itself as a value read or write this property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern object Value { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Declared as a SpecialName method because the COM property takes an argument, which a C#
        /// property cannot. ReplaceNull defaults to true, so get_OriginalValue() passes true, and
        /// the result comes back as a VARIANT converted to object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027076)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern object get_OriginalValue([System.Runtime.InteropServices.InAttribute()] bool ReplaceNull=true);

        /// <summary>
        /// IsDateDataType, IsCharDataType and IsNumDataType take no arguments and sit at
        /// consecutive DispIds; each returns the bool computed by the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsDateDataType();

        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsCharDataType();

        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool IsNumDataType();
    }
}

#pragma warning restore 1591
