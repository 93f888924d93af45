/*
 * Wraps a creatable COM designer helper whose extern stubs the runtime forwards to the COM object
 * registered under the class Guid, so all the work happens on the COM side. Callers pass object
 * IDs, parent designer objects, forms or XML documents, and get back nothing, a bool or a module
 * collection. The class declares no fields, so it keeps no managed state between calls.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("4DC943D4-809E-4511-8924-BE259825C370"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CCustomizationHelperClass : _CCustomizationHelper, CCustomizationHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060000)]
        public virtual extern void EditObjectInDesigner([MarshalAs(UnmanagedType.BStr), In] string ObjectID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060001)]
        public virtual extern bool ImportObjectInDesigner([MarshalAs(UnmanagedType.BStr), In] string pathImportDDO);
        [DispId(0x60060002), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateObject([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject Parent, [In] EvmeVio.DynaObjectType ObjectType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060003)]
        public virtual extern void CreateSystemTemplate([MarshalAs(UnmanagedType.BStr), In] string SystemTemplateID);
        /// <summary>
        /// IncludeSystemObjects is sent as true unless the caller passes false. ParentForm is an
        /// interface reference marshaled in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CModules GetExtendedObjects([In] EvmeVio.DynaObjectType ObjectType, [MarshalAs(UnmanagedType.Interface), In] CForm ParentForm, [In] bool IncludeSystemObjects=true);
        [DispId(0x60060005), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DisplayCustomizationInformationForm([In, MarshalAs(UnmanagedType.Interface)] CForm Form);
        /// <summary>
        /// Every parameter is optional. Action is ref In/Out with DefaultParameterValue
        /// dclaAutoConnect, so that value is sent when it is omitted, and the COM side may write a
        /// different action back. ForceNewProcess is sent as false when it is omitted.
        /// </summary>
        [DispId(0x60060006), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LaunchDesigner([In, MarshalAs(UnmanagedType.Interface), Optional] MSXML2.IXMLDOMDocument2 xmlDocument, [In, Out, DefaultParameterValue(DesignerCommandLineActionEnum.dclaAutoConnect), Optional] ref DesignerCommandLineActionEnum Action, [In, DefaultParameterValue(false), Optional] bool ForceNewProcess, [In, Optional] int SourceStatID);
        /// <summary>
        /// Takes no arguments and returns a bool, so callers can test it before calling
        /// LaunchDesignerNet. LaunchDesignerNet has the same parameters and defaults as
        /// LaunchDesigner.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060007)]
        public virtual extern bool IsDesignerNetAvailable();
        [DispId(0x60060008), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LaunchDesignerNet([MarshalAs(UnmanagedType.Interface), Optional, In] MSXML2.IXMLDOMDocument2 xmlDocument, [Optional, Out, DefaultParameterValue(DesignerCommandLineActionEnum.dclaAutoConnect), In] ref DesignerCommandLineActionEnum Action, [DefaultParameterValue(false), Optional, In] bool ForceNewProcess, [In, Optional] int SourceStatID);
        /// <summary>
        /// DesignerObject is marshaled as an interface in only, so the caller's reference stays the
        /// same.
        /// </summary>
        [DispId(0x60060012), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddExtentedFormToCoolBar([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
    }
}
