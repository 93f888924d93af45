namespace EvmeVio {
    
    
    /// <summary>
    /// Securable object types.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("D3AC349B-9326-4585-8FAA-E3133C296223")]
    public enum SecurableObjectTypeEnum {
        
        /// <summary>
        /// System object.
        /// </summary>
        sotSystem = 0,
        
        /// <summary>
        /// Section object.
        /// </summary>
        sotSection = 1,
        
        /// <summary>
        /// Member object.
        /// </summary>
        sotMember = 2,
        
        /// <summary>
        /// Designer Object.
        /// </summary>
        sotDesignerObject = 3,
        
        /// <summary>
        /// Control Object.
        /// </summary>
        sotControl = 4,
        
        /// <summary>
        /// Query Object.
        /// </summary>
        sotQuery = 5,
        
        /// <summary>
        /// Dashboard Layout.
        /// </summary>
        sotDashboardLayout = 6,
        
        /// <summary>
        /// JobScheduler-AutoTask.
        /// </summary>
        sotAutoTask = 7,
    }
}
