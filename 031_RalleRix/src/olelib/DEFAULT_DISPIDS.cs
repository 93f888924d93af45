/*
 * Reserved dispatch ids; DISPID_VALUE = 0 names an object's default member, matching DispId(0) on
 * arErrorsClass.Item.
 */
namespace olelib {
    
    
    public enum DEFAULT_DISPIDS {
        
        // Fields
        DISPID_UNKNOWN = -1,
        
        DISPID_VALUE = 0,
        
        DISPID_PROPERTYPUT = -3,
        
        DISPID_NEWENUM = -4,
        
        DISPID_EVALUATE = -5,
        
        DISPID_CONSTRUCTOR = -6,
        
        DISPID_DESTRUCTOR = -7,
        
        DISPID_COLLECT = -8,
    }
}
