/*
 * Forwards two bool queries to a COM object, one keyed by a feature GUID string and one by a
 * numeric feature ID.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("50A36045-587E-4938-B506-C9B738E03815")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CScriptHelperClass : _CScriptHelper, CScriptHelper
    {
        /// <summary>
        /// FeatureGUID is a plain string marshaled as a BSTR; the .NET side applies no format check
        /// before sending it.
        /// </summary>
        [DispIdAttribute(1610809345)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool IsActivatedFeature([In()] [MarshalAs(UnmanagedType.BStr)] string FeatureGUID);

        [DispIdAttribute(1610809346)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool GetFeatureEnabledValue([In()] int FeatureID);
    }
}
