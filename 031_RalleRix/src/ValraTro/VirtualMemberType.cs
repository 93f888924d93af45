/*
 * Kinds of virtual member; no value is zero, so default(VirtualMemberType) is not a named kind.
 */
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("6CEB7507-86DE-4F04-84D5-47155C6B76B8")]
	public enum VirtualMemberType
	{
		vmtDescriptionXml = 1
	}
}
