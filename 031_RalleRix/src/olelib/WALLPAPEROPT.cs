/*
 * Wallpaper display options; dwSize should be 8, the two 4-byte fields laid out under Pack=4.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    [StructLayoutAttribute(LayoutKind.Sequential, Pack=4)]
    public struct WALLPAPEROPT {
        
        public int dwSize;
        
        public WPSTYLE dwStyle;
    }
    
    public enum WPSTYLE {
        
        WPSTYLE_CENTER = 0,
        
        WPSTYLE_TILE = 1,
        
        WPSTYLE_STRETCH = 2,
        
        WPSTYLE_MAX = 3,
    }
}
