namespace EvmeVio
{
    
    /// <summary>
    /// Role Type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("C9B27D74-E842-457E-AC4D-D20A2EC9CC7D")]
    public enum RoleTypeEnum
    {
        
        /// <summary>
        /// Non System Roles.
        /// </summary>
        rtUser = 0,
        
        /// <summary>
        /// System Roles.
        /// </summary>
        rtSystem = 1,
        
        /// <summary>
        /// System Default Roles.
        /// </summary>
        rtSystemDefault = 2,
    }
}
