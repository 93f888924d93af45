/*
 * Declares a one-method COM dual interface that initializes a sync relation from an optional
 * header section and an optional relation ID.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("2334E316-4EDC-4E4C-AB8B-5A8A064FC4B7")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncRelation
	{
		/// <summary>
		/// An omitted HeaderSection is sent as a null IDispatch, while RelationId carries no
		/// default value attribute.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809353)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void Initialize([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] EvmeVio.ISection HeaderSection, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] int RelationId);
	}
}
