/*
 * COM contract for a module. Load builds it from an XML string for a DynaObjectType and can take
 * an MSXML document by reference and a CRecordset of open-mode parameters. Show opens it with a VB
 * form-show mode, optional criteria, section and properties. The module also exposes its hidden
 * flag, menu locations, ID, name, object type and data object key as read-only properties.
 */
namespace RalleRix
{
    using SysaFen;
    using EvmeVio;
    using LormeVio;
    using MSXML2;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBRUN;

    [ComImport, TypeLibType((short) 0x10d0), Guid("83DEAE6F-ADFF-4D83-B259-F56719B88382")]
    public interface _IModule
    {
        bool Hidden { get; }
        /// <summary>
        /// The type is qualified with global:: so that the RalleRix type is chosen even though
        /// several other namespaces are imported here.
        /// </summary>
        global::RalleRix.CMenuLocations MenuLocations { get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030011)]
        bool Load([In] DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.BStr)] string XML, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMDocument2 Document, [Optional, MarshalAs(UnmanagedType.Interface), In] CRecordset OpenModeParams);
        [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall)]
        bool Show([In] FormShowConstants Modal, [MarshalAs(UnmanagedType.BStr), In, Optional] string Criterias, [Optional, MarshalAs(UnmanagedType.Interface), In] ISection Section, [Optional, MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
        string ID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        EvmeVio.DynaObjectType ObjectType { get; }
        string DataObjectKey { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
