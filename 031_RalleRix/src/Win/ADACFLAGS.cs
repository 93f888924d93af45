/*
 * Apply flags: AD_APPLY_ALL (7) is SAVE|HTMLGEN|REFRESH and leaves out FORCE and BUFFERED_REFRESH.
 */
namespace Win
{
    public enum ADACFLAGS
    {
        AD_APPLY_ALL = 7,
        AD_APPLY_BUFFERED_REFRESH = 0x10,
        AD_APPLY_FORCE = 8,
        AD_APPLY_HTMLGEN = 2,
        AD_APPLY_REFRESH = 4,
        AD_APPLY_SAVE = 1
    }
}
