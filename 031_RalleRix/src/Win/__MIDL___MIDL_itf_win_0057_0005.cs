/*
 * Four show-state commands, hide through query, implicitly numbered 0 to 3.
 */
namespace Win
{
public enum __MIDL___MIDL_itf_win_0057_0005
{
SBSC_HIDE,
SBSC_SHOW,
SBSC_TOGGLE,
SBSC_QUERY
}
}
