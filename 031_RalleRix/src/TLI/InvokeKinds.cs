/*
 * Lists member invocation kinds as distinct bit values, with zero for unknown.
 */
namespace TLI {
    public enum InvokeKinds {
        
        INVOKE_UNKNOWN = 0,
        
        INVOKE_FUNC = 1,
        
        INVOKE_PROPERTYGET = 2,
        
        INVOKE_PROPERTYPUT = 4,
        
        INVOKE_PROPERTYPUTREF = 8,
        
        INVOKE_EVENTFUNC = 16,
        
        INVOKE_CONST = 32,
    }
}
