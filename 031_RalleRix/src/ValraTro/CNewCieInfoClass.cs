/*
 * Exposes three COM calls on one object: AddAccountType passes one set of account-type values per
 * call, and the two Clear methods take no arguments, so their effect depends only on the COM
 * object's state.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("80249235-3A77-4C85-A095-3676FB96763C")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CNewCieInfoClass : _CNewCieInfo, CNewCieInfo
    {
        /// <summary>
        /// Description and Prefix are marshaled as BSTRs; the signature carries one account type,
        /// so adding several takes several calls.
        /// </summary>
        [DispIdAttribute(1610809377)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void AddAccountType([In()] int ID, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] [MarshalAs(UnmanagedType.BStr)] string Prefix, [In()] int TypeDefinition, [In()] bool CreditAccount);

        [DispIdAttribute(1610809378)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ClearAccountTypes();

        [DispIdAttribute(1610809379)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ClearIgnoreTablesList();
    }
}
