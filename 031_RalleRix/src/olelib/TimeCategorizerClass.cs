namespace olelib {
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM class wrapper for a categorizer that sorts shell items into categories.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("3BB4118F-DDFD-4D30-A348-9FB5D6BF1AFE")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class TimeCategorizerClass : ICategorizer, TimeCategorizer {
        /// <summary>
        /// pszDesc is a managed string marshalled as a pointer, and cch gives the buffer length in
        /// characters.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetDescription([InAttribute()] [OutAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszDesc, [InAttribute()] int cch);
        /// <summary>
        /// apidl and rgCategoryIds are the first elements of arrays with cidl entries each.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCategory([InAttribute()] int cidl, [InAttribute()] ref int apidl, [InAttribute()] [OutAttribute()] ref int rgCategoryIds);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCategoryInfo([InAttribute()] int dwCategoryId, [InAttribute()] ref CATEGORY_INFO pCI);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CompareCategory([InAttribute()] CATSORT_FLAGS csfFlags, [InAttribute()] int dwCategoryId1, [InAttribute()] int dwCategoryId2);
    }
}
