/*
 * Wraps a COM value object. CurrentValue can be read and written, while IsNull and FormattedValue
 * are read-only, and CopyValue takes another IValue as its source. Every member is an extern call
 * that the runtime forwards to the COM object registered under the class GUID.
 */
namespace EvmeVio
{
    
    /// <summary>
    /// Class IValueClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("D77E4D50-0592-47B1-9544-5DA4CE0C43FA")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class IValueClass : EvmeVio._IValue, EvmeVio.IValue
    {
        
        /// <summary>
        /// Source crosses as a COM interface pointer, so any IValue implementation can be passed,
        /// not only an IValueClass.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        public virtual extern bool CopyValue([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IValue Source);
        /// <summary>
        /// The only settable member here; IsNull and FormattedValue offer no setter, so writes go
        /// through CurrentValue or CopyValue.
        /// </summary>
        public virtual extern object CurrentValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IsNull { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern object FormattedValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
