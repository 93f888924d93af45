/*
 * File attribute values, each a single bit apart from Normal, which is zero.
 */
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Scripting
{
	public enum __MIDL___MIDL_itf_scrrun_0000_0001
	{
		Normal = 0,
		ReadOnly = 1,
		Hidden = 2,
		System = 4,
		Volume = 8,
		Directory = 0x10,
		Archive = 0x20,
		Alias = 0x400,
		Compressed = 0x800
	}
}
