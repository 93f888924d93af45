/*
 * Seven command identifiers, implicitly numbered 0 through 6 in declaration order.
 */
namespace Win
{
public enum __MIDL___MIDL_itf_win_0057_0006
{
SBCMDID_ENABLESHOWTREE,
SBCMDID_SHOWCONTROL,
SBCMDID_CANCELNAVIGATION,
SBCMDID_MAYSAVECHANGES,
SBCMDID_SETHLINKFRAME,
SBCMDID_ENABLESTOP,
SBCMDID_OPTIONS
}
}
