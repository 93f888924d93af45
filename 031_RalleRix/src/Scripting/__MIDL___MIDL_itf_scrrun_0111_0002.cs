/*
 * Three folder kinds with implicit values 0, 1 and 2, in declared order.
 */
using System.Runtime.CompilerServices;

namespace Scripting
{
	public enum __MIDL___MIDL_itf_scrrun_0111_0002
	{
		WindowsFolder,
		SystemFolder,
		TemporaryFolder
	}
}
