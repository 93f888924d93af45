namespace EvmeVio
{

    /// <summary>
    /// Specifies Member Type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("F819BF23-17B3-4E5E-A739-6741199DBAA8")]
    public enum MemberTypeEnum
    {

        /// <summary>
        /// Custom Field.
        /// </summary>
        mtCustomField = 2,

        /// <summary>
        /// System Field.
        /// </summary>
        mtSystemField = 3,

        /// <summary>
        /// Display Field.
        /// </summary>
        mtDisplayField = 4,

        /// <summary>
        /// Virtual Field.
        /// </summary>
        mtVirtualField = 5,
        DynaEnum = 6,
        mDynamicMember = 7,
        mExtMember = 8,
    }
}
