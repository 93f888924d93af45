/*
 * Six drive kinds numbered 0 to 5; UnknownType is the zero default.
 */
namespace scrrun {
    public enum __MIDL___MIDL_itf_scrrun_0111_0001 {
        
        UnknownType = 0,
        
        Removable = 1,
        
        Fixed = 2,
        
        Remote = 3,
        
        CDRom = 4,
        
        RamDisk = 5,
    }
}
