/*
 * Forwards dashboard actions to a COM utility object: launching the dashboard, showing a chart,
 * rendering images from a layout, stopping a silent dashboard and reading the system layouts path.
 * Each call runs in the COM object and takes or returns only strings, bools, ints, a VARIANT or a
 * chart collection.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("CFA5E1FA-3550-4C58-BDB5-A643F304C84A")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CDashboardUtilsClass : _CDashboardUtils, CDashboardUtils {
        
        // Methods
        [DispId(1610809345)]
        public virtual extern void LaunchDashboard();
        
        /// <summary>
        /// Apart from LayoutID, every argument is optional. Silent defaults to true, Wait to false,
        /// and the image size to 640 by 480, while TagName and TagValue default to empty strings.
        /// Charts is in/out, so a passed variable can come back holding a CDashboardCharts.
        /// </summary>
        [DispId(1610809346)]
        public virtual extern bool GenerateImagesFromLayout([In()] [MarshalAs(UnmanagedType.BStr)] string LayoutID, [In()] [Optional()] [DefaultParameterValue(true)] bool Silent, [In()] [Optional()] [DefaultParameterValue(false)] bool Wait, [In()] [Optional()] [DefaultParameterValue(640)] int ImageWidth, [In()] [Optional()][DefaultParameterValue(480)] int ImageHeight, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string TagName, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string TagValue, [In()][Out()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ref CDashboardCharts Charts);
        
        /// <summary>
        /// Both ids are plain BSTR strings, the same kind of LayoutID GenerateImagesFromLayout
        /// takes.
        /// </summary>
        [DispId(1610809347)]
        public virtual extern void ShowChartInDashboard([In()] [MarshalAs(UnmanagedType.BStr)] string LayoutID, [In()][MarshalAs(UnmanagedType.BStr)] string ChartID);
        
        /// <summary>
        /// The result crosses as a VARIANT, so callers get an object and must check its runtime
        /// type before using it.
        /// </summary>
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object StopSilentDashboard();
        
        /// <summary>
        /// Returns the path as a BSTR converted to a .NET string.
        /// </summary>
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSystemLayoutsPath();
    }
}
