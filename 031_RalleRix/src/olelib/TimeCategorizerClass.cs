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
        /// pszDesc is the caller's buffer, filled with the description, and cch gives its length in
        /// characters.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetDescription([InAttribute()] [OutAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] System.Text.StringBuilder pszDesc, [InAttribute()] int cch);
        /// <summary>
        /// apidl and rgCategoryIds are the first elements of arrays with cidl entries each.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCategory([InAttribute()] int cidl, [InAttribute()] ref int apidl, [InAttribute()] [OutAttribute()] ref int rgCategoryIds);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCategoryInfo([InAttribute()] int dwCategoryId, [InAttribute()] [OutAttribute()] ref CATEGORY_INFO pCI);
        /// <summary>
        /// The comparison is carried in the success HRESULT: negative, zero or positive as the first
        /// category sorts before, with or after the second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [PreserveSigAttribute()]
        public virtual extern int CompareCategory([InAttribute()] CATSORT_FLAGS csfFlags, [InAttribute()] int dwCategoryId1, [InAttribute()] int dwCategoryId2);
    }
}
