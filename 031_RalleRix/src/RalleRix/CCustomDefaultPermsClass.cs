/*
 * Exposes a COM collection of CCustomDefaultPerm items to .NET. The runtime creates the object
 * from the class GUID and forwards every extern member to it, so none of these members runs
 * managed code. Items enter through Add or AddPermission, leave through Remove by position, and
 * are walked with foreach through GetEnumerator.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections; // For IEnumerable
    
    
    [ComImport()]
    [Guid("4F1E18CD-D578-4316-BA83-ADA6F91C55B2")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CCustomDefaultPermsClass : _CCustomDefaultPerms, CCustomDefaultPerms, IEnumerable {
        
        // Methods
        [DispId(1610809346)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] CCustomDefaultPerm Value);
        
        /// <summary>
        /// Returns the CCustomDefaultPerm the COM side builds from a data object id, a permission
        /// GUID and an access flag. Section and Member may be left out. All strings cross as BSTRs.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CCustomDefaultPerm AddPermission([In()] [MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In()] [MarshalAs(UnmanagedType.BStr)] string PermissionGUID, [In()] bool Access, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Section, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Member);
        
        /// <summary>
        /// Removal is by position, not by item, so a caller holding a CCustomDefaultPerm must find
        /// its index first.
        /// </summary>
        [DispId(1610809348)]
        public virtual extern void Remove([In()] int Index);
        
        /// <summary>
        /// Dispatch id -4 is the standard COM new-enum slot. The custom marshaler wraps the
        /// returned IEnumVARIANT as an IEnumerator, which lets C# foreach walk the collection.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
