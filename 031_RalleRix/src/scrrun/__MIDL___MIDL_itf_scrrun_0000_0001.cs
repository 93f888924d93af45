/*
 * All values except Normal are distinct powers of two, so they combine with OR; ReadOnly plus
 * Hidden gives 3.
 */
namespace scrrun {
    public enum __MIDL___MIDL_itf_scrrun_0000_0001 {
        
        Normal = 0,
        
        ReadOnly = 1,
        
        Hidden = 2,
        
        System = 4,
        
        Volume = 8,
        
        Directory = 16,
        
        Archive = 32,
        
        Alias = 1024,
        
        Compressed = 2048,
    }
}
