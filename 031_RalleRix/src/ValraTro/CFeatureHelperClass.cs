/*
 * Wraps a COM helper that answers feature questions keyed by a feature GUID string. It checks
 * activation and license, loads a structure file by name, and switches a feature's activation on
 * or off.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("E65769EA-849F-4B71-804C-A7FB26A3B48F")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFeatureHelperClass : _CFeatureHelper, CFeatureHelper {

        /// <summary>
        /// Connection is optional and carries IDispatchConstant, so a caller may leave it out and
        /// the marshaller supplies the IDispatch default.
        /// </summary>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsActivatedFeature(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string FeatureGUID, 
            [In()]  
            [Optional()]  
            [MarshalAs(UnmanagedType.Interface)]  
            [IDispatchConstant()]  
            SysaFen.CConnection Connection);

        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool HasValidLicense(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string FeatureGUID);

        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool LoadMasterFeatureStructure(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string StructureFilename);

        /// <summary>
        /// NewState is passed as given, so this one call can both turn a feature on and turn it
        /// off.
        /// </summary>
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFeatureActivation(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string FeatureGUID, 
            [In()] 
            bool NewState);
    }
}
