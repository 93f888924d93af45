using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	/// <summary>
	/// A dual interface (TypeLibType 4304); the method order here must follow the vtable order of
	/// the COM type.
	/// </summary>
	[ComImport]
	[Guid("F0F4CD55-A0C6-43FA-9837-01436499218B")]
	[TypeLibType(4304)]
	public interface _CRecurrenceManager
	{
		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CalculateNextRun();

		/// <summary>
		/// Returns a separate COM object, which the caller owns and releases through the runtime
		/// callable wrapper.
		/// </summary>
		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CRecurrenceManager GetClone();

		/// <summary>
		/// When the task runs next; CalculateNextRun moves it on.
		/// </summary>
		System.DateTime NextRun { get; }
	}
}
