/*
 * Bookmark positions with implicit values 0, 1 and 2, in declaration order.
 */
namespace ADODB
{
    public enum BookmarkEnum
    {
        adBookmarkCurrent,
        adBookmarkFirst,
        adBookmarkLast
    }
}
