/*
 * Holds only size and access constants; being abstract, it cannot be instantiated.
 */
namespace olelib {

    public abstract class URLDll {
    
        public const int MAX_PATH = 260;
        
        public const int INTERNET_MAX_PATH_LENGTH = 2048;
        
        public const int INTERNET_MAX_SCHEME_LENGTH = 32;
        
        /// <summary>
        /// Evaluates to 32 + 3 + 2048 = 2083.
        /// </summary>
        public const int INTERNET_MAX_URL_LENGTH = ((INTERNET_MAX_SCHEME_LENGTH + 3) + INTERNET_MAX_PATH_LENGTH);
        
        /// <summary>
        /// Evaluates to 0x1F01FF, since 0x2 and 0x4 already lie within 0x1FF.
        /// </summary>
        public const int FILE_ALL_ACCESS = ((((0xF0000 | 0x100000) | 0x1FF) | 0x2) | 0x4);
    }
}
