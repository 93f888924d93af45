/*
 * Two distinct bits, 1 and 2; OR-ing both gives 3.
 */
namespace olelib {
    public enum URLASSOCIATIONDIALOG_IN_FLAGS : int {
        
        URLASSOCDLG_FL_USE_DEFAULT_NAME = 1,
        
        URLASSOCDLG_FL_REGISTER_ASSOC = 2,
    }
}
