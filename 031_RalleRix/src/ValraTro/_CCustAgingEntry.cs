/*
 * Declares the COM dual interface of a CCustAgingEntry with an ExchangeRate VARIANT property and a
 * Clone method.
 */
using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[TypeLibType(4304)]
	[ComImport]
	[Guid("4EC40024-4AB3-4216-BC34-DA5035CD5262")]
	public interface _CCustAgingEntry
	{
		[DispId(1073938446)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_ExchangeRate();

		/// <summary>
		/// let_ and set_ share the getter's DispId; let_ assigns by value and set_ by reference.
		/// </summary>
		[DispId(1073938446)]
		void let_ExchangeRate([In][MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

		[DispId(1073938446)]
		void set_ExchangeRate([In][MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);

		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CCustAgingEntry Clone();
	}
}
