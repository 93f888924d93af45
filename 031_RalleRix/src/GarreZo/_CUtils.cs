/*
 * Declares a COM interface that reads and sets a per-server update-required flag, keyed by an
 * integer server ID. The flag is held by the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	[Guid("9DF22490-3480-4C9B-92C6-A35DC5340223")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CUtils
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool IsServerUpdateRequired([In] int ServerID);

		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetServerUpdateRequired([In] int ServerID, [In] bool Value);
	}
}
