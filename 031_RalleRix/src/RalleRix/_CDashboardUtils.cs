/*
 * Declares the dual COM interface through which managed code drives a dashboard component. It can
 * launch the dashboard, render a layout's charts to images, show one chart, stop a silent run and
 * read the system layouts path. Calls bind straight to the COM object, so the members must keep
 * their declared order, because that order fixes their vtable slots.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using UCOMIConnectionPoint = System.Runtime.InteropServices.ComTypes.IConnectionPoint;
namespace RalleRix
{
	[ComImport]
	[Guid ("E8B3AB42-C99E-4A8E-AA62-3ECC7D36330D")]
	[TypeLibType (4304)]
	public interface _CDashboardUtils
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId (1610809345)]
		void LaunchDashboard();

		/// <summary>
		/// Only LayoutID is required; left out, the other arguments default to Silent true, Wait
		/// false, 640 by 480 and an empty tag name and value. Charts is passed by reference, so the
		/// callee may replace it.
		/// </summary>
		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809346)]
		bool GenerateImagesFromLayout([In][MarshalAs(UnmanagedType.BStr)] string LayoutID, [In][Optional][DefaultParameterValue(true)] bool Silent, [In][Optional][DefaultParameterValue(false)] bool Wait, [In][Optional][DefaultParameterValue(640)] int ImageWidth, [In][Optional][DefaultParameterValue(480)] int ImageHeight, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string TagName, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string TagValue, [MarshalAs(UnmanagedType.Interface), In, Out][Optional] ref CDashboardCharts Charts);

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809347)]
		void ShowChartInDashboard([In][MarshalAs(UnmanagedType.BStr)] string LayoutID, [MarshalAs (UnmanagedType.BStr), In] string ChartID);

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809355)]
		[return: MarshalAs (UnmanagedType.Struct)]
		object StopSilentDashboard();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId (1610809357)]
		[return: MarshalAs (UnmanagedType.BStr)]
		string GetSystemLayoutsPath();
	}
}
