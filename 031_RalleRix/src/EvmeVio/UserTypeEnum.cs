namespace EvmeVio {
    
    
    /// <summary>
    /// Specifies User Type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("6BD9C0A5-8CE5-4D3A-9E64-5A444CB3DEAB")]
    public enum UserTypeEnum {
        
        /// <summary>
        /// NT User.
        /// </summary>
        utNTUser = 0,
        
        /// <summary>
        /// NT Group.
        /// </summary>
        utNTGroup = 1,
        
        /// <summary>
        /// Tordezo Supervisor User.
        /// </summary>
        utTordezo = 2,
        
        /// <summary>
        /// Built In User.
        /// </summary>
        utBuiltIn = 3,
    }
}
