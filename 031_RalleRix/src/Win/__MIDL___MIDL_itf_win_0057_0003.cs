/*
 * Four view mode values, icon through details, numbered one to four.
 */
namespace Win
{
public enum __MIDL___MIDL_itf_win_0057_0003
{
FVM_ICON = 1,
FVM_SMALLICON = 0x2,
FVM_LIST = 0x3,
FVM_DETAILS = 0x4
}
}
