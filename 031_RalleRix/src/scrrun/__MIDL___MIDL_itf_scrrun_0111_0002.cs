/*
 * Three folder selectors numbered 0 to 2; WindowsFolder is default.
 */
namespace scrrun {
    public enum __MIDL___MIDL_itf_scrrun_0111_0002 {
        
        WindowsFolder = 0,
        
        SystemFolder = 1,
        
        TemporaryFolder = 2,
    }
}
