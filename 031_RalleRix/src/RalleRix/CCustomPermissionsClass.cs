/*
 * Wraps a COM collection of CCustomPermission items so .NET code can fill, trim and iterate it.
 * Every member is extern and runs inside the COM object named by the class GUID. AddPermission
 * creates an item from a description and optional GUIDs. Add inserts an existing item, and Remove
 * drops one by position. GetEnumerator turns the COM enumerator into an IEnumerator for foreach.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections; // For IEnumerable
    
    
    [ComImport()]
    [Guid("C598DB35-E887-4006-9BC9-732C073F82AF")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CCustomPermissionsClass : _CCustomPermissions, CCustomPermissions, IEnumerable {
        
        // Methods
        [DispId(1610809346)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] CCustomPermission Value);
        
        /// <summary>
        /// Only Description is required. GUID, Member and MemberPermissionGUID are optional BSTRs,
        /// and MinimumEdition becomes -1 when the caller leaves it out.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CCustomPermission AddPermission([In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string GUID, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Member, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string MemberPermissionGUID, [In()] int MinimumEdition = -1);

        
        [DispId(1610809348)]
        public virtual extern void Remove([In()] int Index);
        
        /// <summary>
        /// The -4 dispatch id marks the new-enum member. The marshaler adapts the COM IEnumVARIANT
        /// so that foreach over CCustomPermissionsClass works.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
