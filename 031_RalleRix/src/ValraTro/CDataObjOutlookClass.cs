/*
 * Exposes a COM data object as a creatable .NET class whose every member is an extern InternalCall
 * forwarded to the COM object, so the bodies and any shared state live on the COM side. Members
 * are reached through the implemented interfaces. Callers read flags and names through read-only
 * properties and move a section reference in and out through a shared-id property pair and Click.
 * They pass XML text or file paths as BSTR strings and get bool or string results back.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// FCanCreate plus ComImport with this Guid let "new CDataObjOutlookClass()" create the COM
    /// instance by class id. ClassInterfaceType.None means no class interface is generated, so
    /// late-bound callers see only the listed interfaces.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("09DA202C-D7CD-451B-8F7E-FB000E3FBACC")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CDataObjOutlookClass : _CDataObjOutlook, CDataObjOutlook, LormeVio._IXMLSerializable {
            /// <summary>
            /// This property has a getter only and no DispId of its own; the value comes straight
            /// from the COM object on each read, with nothing cached here.
            /// </summary>
            public virtual extern bool IsInstalled { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

            /// <summary>
            /// The getter and setter share DispId 0x68030000, which is how COM pairs the two
            /// accessors of one dispatch property.
            /// </summary>
            [DispId(0x68030000)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [SpecialName]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern EvmeVio.ISection get_Section();

            /// <summary>
            /// The section is passed by ref with In and Out, so the COM side may replace the
            /// caller's variable after the call returns.
            /// </summary>
            [DispId(0x68030000)]
            [SpecialName]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void set_Section([In()]  [Out()]  [MarshalAs(UnmanagedType.Interface)]   ref EvmeVio.ISection p0);

            /// <summary>
            /// Section is also In/Out by ref, so whatever interface the COM object leaves in it is
            /// copied back to the caller's variable.
            /// </summary>
            [DispId(0x6003000C)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void Click(
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.Interface)] 
                ref EvmeVio.ISection Section);

            /// <summary>
            /// The XML text is marshalled as a BSTR. The bool result is whatever the COM method
            /// returns, and this wrapper adds no parsing or checks of its own.
            /// </summary>
            [DispId(0x6003000F)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool LoadFromXML(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string XML);

            /// <summary>
            /// The result comes back as a BSTR and is marshalled into a managed string.
            /// </summary>
            [DispId(0x60030010)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern string LoadActionsAndSaveToXML();

            [DispId(0x60030011)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool Save();

            [DispId(0x60030012)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern string SaveToXML();

            [DispId(0x60030013)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void DeleteRecord();

            /// <summary>
            /// File is sent as an input-only BSTR path. ImportFile, ImportFileAndSave and
            /// ExportToFile differ only in DispId and name at this layer.
            /// </summary>
            [DispId(0x60030014)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool ImportFile(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string File);

            [DispId(0x60030015)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool ImportFileAndSave(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string File);

            [DispId(0x60030016)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool ExportToFile(
                [In()] 
                [MarshalAs(UnmanagedType.BStr)] 
                string File);

            /// <summary>
            /// Takes another object of the same COM interface by interface pointer, input only.
            /// </summary>
            [DispId(0x60030019)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void SetActions(
                [In()] 
                [MarshalAs(UnmanagedType.Interface)] 
                CDataObjOutlook DataObjOutlook);

            /// <summary>
            /// XMLSerialize and XMLDeserialize carry no DispId because they are reached through the
            /// LormeVio._IXMLSerializable interface rather than through dispatch on this class.
            /// </summary>
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern MSXML2.IXMLDOMElement XMLSerialize(
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.Interface)] 
                ref MSXML2.IXMLDOMElement Element);

            /// <summary>
            /// Element is In/Out by ref, so the COM side can swap the caller's element reference.
            /// </summary>
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void XMLDeserialize(
                [In()] 
                [Out()] 
                [MarshalAs(UnmanagedType.Interface)] 
                ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Name, SectionName and Hidden are read-only, and each read calls into the COM object.
        /// </summary>
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string SectionName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool Hidden { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
