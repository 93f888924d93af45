/*
 * Three stream selectors numbered 0 to 2; StdIn is default.
 */
namespace scrrun {
    public enum __MIDL___MIDL_itf_scrrun_0111_0003 {
        
        StdIn = 0,
        
        StdOut = 1,
        
        StdErr = 2,
    }
}
