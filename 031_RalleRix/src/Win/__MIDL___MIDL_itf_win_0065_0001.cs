/*
 * Three check states by position: unchecked 0, checked 1, gray 2.
 */
namespace Win
{
public enum __MIDL___MIDL_itf_win_0065_0001
{
triUnchecked,
triChecked,
triGray
}
}
