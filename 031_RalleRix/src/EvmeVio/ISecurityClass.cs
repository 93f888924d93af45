/*
 * Wraps a COM object whose single operation, SetSecurity, sets one permission, named by a GUID
 * string, to true or false. The runtime supplies the call body and forwards it to the COM object
 * registered under the class GUID.
 */
namespace EvmeVio
{

    /// <summary>
    /// Class ISecurityClass.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("78C0AE34-EE1F-4603-9941-9948FB9D044F")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class ISecurityClass : EvmeVio._ISecurity, EvmeVio.ISecurity
    {

        /// <summary>
        /// PermissionGUID is marshaled as a BSTR, so the GUID travels as text, not as a
        /// System.Guid.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        public virtual extern void SetSecurity([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string PermissionGUID, [global::System.Runtime.InteropServices.InAttribute()] bool Value);
    }
}
