/*
 * COM class-context bits telling activation where a server may run. Each value is a separate power
 * of two, so contexts combine with OR, e.g. INPROC_SERVER | LOCAL_SERVER = 5.
 */
namespace olelib {
    
    
    public enum CLSCTX {
        
        // Fields
        CLSCTX_INPROC_SERVER = 1,
        
        CLSCTX_INPROC_HANDLER = 2,
        
        CLSCTX_LOCAL_SERVER = 4,
        
        CLSCTX_INPROC_SERVER16 = 8,
        
        CLSCTX_REMOTE_SERVER = 16,
        
        CLSCTX_INPROC_HANDLER16 = 32,
        
        CLSCTX_INPROC_SERVERX86 = 64,
        
        CLSCTX_INPROC_HANDLERX86 = 128,
        
        CLSCTX_ESERVER_HANDLER = 256,
        
        CLSCTX_RESERVED = 512,
        
        /// <summary>
        /// NO_CODE_DOWNLOAD (1024) and ENABLE_CODE_DOWNLOAD (8192) are separate bits.
        /// </summary>
        CLSCTX_NO_CODE_DOWNLOAD = 1024,
        
        CLSCTX_NO_WX86_TRANSLATION = 2048,
        
        CLSCTX_NO_CUSTOM_MARSHAL = 4096,
        
        CLSCTX_ENABLE_CODE_DOWNLOAD = 8192,
        
        CLSCTX_NO_FAILURE_LOG = 16384,
    }
}
