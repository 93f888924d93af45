/*
 * Holds a single flag, ADDURL_SILENT, with value 1.
 */
namespace Win
{
    public enum ADURLFLAGS
    {
        ADDURL_SILENT = 1
    }
}
