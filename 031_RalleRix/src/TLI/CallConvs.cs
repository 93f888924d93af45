/*
 * Numbers calling conventions from zero; CC_PASCAL shares value 2 with CC_MSCPASCAL.
 */
using System.Runtime.CompilerServices;

namespace TLI
{
	public enum CallConvs
	{
		CC_FASTCALL,
		CC_CDECL,
		CC_MSCPASCAL,
		CC_PASCAL = 2,
		CC_MACPASCAL,
		CC_STDCALL,
		CC_FPFASTCALL,
		CC_SYSCALL,
		CC_MPWCDECL,
		CC_MPWPASCAL,
		CC_MAX
	}
}
