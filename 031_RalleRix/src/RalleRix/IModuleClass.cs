/*
 * Wraps a COM module object that can be loaded from XML and shown. It reports its ID, name, object
 * type, data-object key, menu locations and hidden flag. Load takes the object type and XML text,
 * plus an optional XML DOM document by reference and optional open-mode parameters. Show takes a
 * form-show mode with optional criteria, section and properties. Every member is extern and is
 * forwarded to the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("4F0CB39D-9A2B-4E9F-9451-351964F0BD2C")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IModuleClass : _IModule, IModule
    {
        /// <summary>
        /// These properties carry no DispId attribute, and each getter is an extern call, so every
        /// read goes to the COM object.
        /// </summary>
        public virtual extern bool Hidden { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::RalleRix.CMenuLocations MenuLocations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030011)]
        public virtual extern bool Load(
            [In] EvmeVio.DynaObjectType ObjectType,
            [In, MarshalAs(UnmanagedType.BStr)] string XML,
            [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref MSXML2.IXMLDOMDocument2 Document,
            [In, MarshalAs(UnmanagedType.Interface), Optional] SysaFen.CRecordset OpenModeParams
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030012)]
        public virtual extern bool Show(
            [In] VBRUN.FormShowConstants Modal,
            [In, MarshalAs(UnmanagedType.BStr), Optional] string Criterias,
            [In, MarshalAs(UnmanagedType.Interface), Optional] EvmeVio.ISection Section,
            [In, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.CProperties Properties
        );
        public virtual extern string ID { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.DynaObjectType ObjectType { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataObjectKey { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
