namespace EvmeVio {
    
    
    /// <summary>
    /// Specifies the Refresh Member Type.
    /// </summary>
    [global::System.Runtime.InteropServices.GuidAttribute("F1448EAD-DE83-4C70-823D-E468B7176F50")]
    public enum RefreshMemberTypeEnum {
        
        /// <summary>
        /// CalculatedField.
        /// </summary>
        rmtCalculatedField = 0,
        
        /// <summary>
        /// Datasource Relationship.
        /// </summary>
        rmtRelationship = 1,
    }
}
