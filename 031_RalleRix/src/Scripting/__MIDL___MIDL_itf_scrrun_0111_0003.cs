/*
 * Standard stream numbers, set explicitly: StdIn 0, StdOut 1, StdErr 2.
 */
using System.Runtime.CompilerServices;

namespace Scripting
{
	public enum __MIDL___MIDL_itf_scrrun_0111_0003
	{
		StdIn = 0,
		StdOut = 1,
		StdErr = 2
	}
}
