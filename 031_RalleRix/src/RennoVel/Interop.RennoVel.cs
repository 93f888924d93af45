/*
 * Declares .NET bindings for a COM type library: creatable classes for feature collections,
 * installation IDs, licenses, license collections and product info, the interfaces they implement,
 * and the enums passed across the boundary. Every method is extern with InternalCall, so the
 * runtime forwards each call to the COM object instead of running managed code. The feature and
 * license types also round-trip through MSXML elements via _IXMLSerializable.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RennoVel
{
    /// <summary>
    /// Creating this class instantiates the COM class with this GUID; ClassInterfaceType.None (0)
    /// means no class interface is generated, so members are reached through the listed interfaces.
    /// </summary>
    [ComImport]
    [Guid("1C0E3DA1-46E3-4EA7-9C34-EF65D026B355")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CFeaturesClass : _CFeatures, CFeatures, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM; the custom marshaler wraps the COM
        /// IEnumVARIANT in an IEnumerator so foreach works over the features.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The feature is marshalled in both directions, so after the call the caller's variable
        /// may refer to whatever object the COM side hands back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void Add([In][Out][MarshalAs(UnmanagedType.Interface)] ref CFeature Feature);

        /// <summary>
        /// The key travels as a VARIANT, so which key types are accepted is decided by the COM
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Key);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern bool LoadFromXML([In][MarshalAs(UnmanagedType.BStr)] string XML);

        /// <summary>
        /// These DispIds must match those in _CFeatures, because late-bound callers find members by
        /// these numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SaveToXML();

        /// <summary>
        /// XMLSerialize and XMLDeserialize implement _IXMLSerializable; the element is passed by
        /// reference in and out, so the COM side may replace the caller's element as well as
        /// returning one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Parsing happens entirely in the COM object; the bool result comes straight from
    /// ParseInstallationID.
    /// </summary>
    [ComImport]
    [Guid("8D7AF8F1-9A6C-4F8C-97C4-DA870BB5D317")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CInstallationIDClass : _CInstallationID, CInstallationID
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool ParseInstallationID([In][MarshalAs(UnmanagedType.BStr)] string InstallationID);
    }

    [ComImport]
    [Guid("DF788C05-7F64-4E60-8CED-A48B247E249A")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CLicenseClass : _CLicense, CLicense, LormeVio._IXMLSerializable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Unlike CFeaturesClass.Add, Add takes the license by value, so the caller's reference is
    /// never replaced; Remove takes a VARIANT index whose accepted types are up to the COM object.
    /// </summary>
    [ComImport]
    [Guid("5D68A199-ED01-47D3-BFB2-A808D80B81ED")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CLicensesClass : _CLicenses, CLicenses, LormeVio._IXMLSerializable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void Add([In][MarshalAs(UnmanagedType.Interface)] CLicense License);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Both read-only properties are extern InternalCall getters too, so each read is a call into
    /// the COM object rather than a cached field.
    /// </summary>
    [ComImport]
    [Guid("252D0E38-E620-4572-992B-781D8AAAB37A")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CProductInfoClass : _CProductInfo, CProductInfo
    {
        public virtual extern DistributorEnum Distributor { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Customer { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Binary defaults to false, so GetProductID() and GetProductID(false) make the same COM
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetProductID([In] bool Binary = false);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatProductID();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern bool ParseKey([In][MarshalAs(UnmanagedType.BStr)] string Key, [In] bool IsBinary = false);
    }

    /// <summary>
    /// Members after an explicit value count up by one, so dieIngram is 2 and dieStudio is 10.
    /// </summary>
    [Guid("99BA27FB-3D86-4BD2-B268-D3E3F23F88B9")]
    public enum DistributorEnum
    {
        dieTordezoServer = 1,
        dieIngram,
        dieOthersServer,
        dieSubscriptionServer,
        dieInternet,
        dieDemo,
        dieTordezoClient,
        dieOthersClient,
        dieSubscriptionClient,
        dieStudio
    }

    [Guid("2BCD4620-9706-4F53-9714-1AFA6530A94B")]
    public enum FeatureKindEnum
    {
        fkFeature,
        fkExtensionModule
    }

    /// <summary>
    /// Starts at zero, so iecProductKey is 1 and iecUnknown is 6.
    /// </summary>
    [Guid("619A6A72-38A2-45F6-8AC2-29A3D844B83A")]
    public enum InstallationIDErrorCode
    {
        iecSuccess = 0,
        iecProductKey,
        iecProductID,
        iecMachineID,
        iecEncryptID,
        iecProductCode,
        iecUnknown
    }

    [Guid("A64D9775-DB8F-4573-9DCF-3F6002EA95BD")]
    public enum LanguageEnum
    {
        laeEnglish = 1,
        laeFrench
    }

    /// <summary>
    /// Values start at -2147221403 and rise by one, so lleInvalidMachineID is -2147221402 and
    /// lleEncryptDecryptMismatch is -2147221397.
    /// </summary>
    [Guid("0F06A0B3-AFD0-4215-AEE7-3EE751702790")]
    public enum LoadLicensesError
    {
        lleFileNotFound = -2147221403,
        lleInvalidMachineID,
        lleInvalidHash,
        lleInvalidFileFormat,
        lleInvalidProductKey,
        lleCryptPerm,
        lleEncryptDecryptMismatch
    }

    [Guid("B72A5212-0702-4932-BE87-5A09CE616C39")]
    public enum RegionEnum
    {
        reeCanada = 1,
        reeUsa,
        reeOthers
    }

    /// <summary>
    /// Starts one below LoadLicensesError, so veInvalidProduct is -2147221403, the same number as
    /// lleFileNotFound, and veInvalidLanguage is -2147221399; compare a value only against the enum
    /// it came from.
    /// </summary>
    [Guid("2DFE28F8-9316-4CAA-86D4-51FE92E9029A")]
    public enum ValidationError
    {
        veInvalidCustomer = -2147221404,
        veInvalidProduct,
        veInvalidRegion,
        veInvalidSequence,
        veInvalidDistributor,
        veInvalidLanguage
    }

    /// <summary>
    /// TypeLibType 4304 combines FDispatchable, FNonExtensible, FDual and FHidden; for a ComImport
    /// interface the member order sets the native vtable slots, so members must not be reordered or
    /// removed.
    /// </summary>
    [ComImport]
    [Guid("1AC24C5F-E3E0-48B4-8925-7B485B5373F1")]
    [TypeLibType((short)4304)]
    public interface _CFeatures : System.Collections.IEnumerable
    {
        /// <summary>
        /// The new keyword hides IEnumerable.GetEnumerator so this slot carries the NEWENUM DispId
        /// and the enumerator marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void Add([In][Out][MarshalAs(UnmanagedType.Interface)] ref CFeature Feature);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] object Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        bool LoadFromXML([In][MarshalAs(UnmanagedType.BStr)] string XML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SaveToXML();
    }

    [ComImport]
    [Guid("CA1D3E18-4CE4-4953-A542-5FCAAB457AB2")]
    [TypeLibType((short)4304)]
    public interface _CInstallationID
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        bool ParseInstallationID([In][MarshalAs(UnmanagedType.BStr)] string InstallationID);
    }

    [ComImport]
    [Guid("C3266C16-895F-4706-AB84-D6D6AA6AC96B")]
    [TypeLibType((short)4304)]
    public interface _CLicenses
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void Add([In][MarshalAs(UnmanagedType.Interface)] CLicense License);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
    }

    /// <summary>
    /// GetProductID, FormatProductID and ParseKey take DispIds 1610809350 to 1610809352, and the
    /// two property getters follow them in vtable order.
    /// </summary>
    [ComImport]
    [Guid("6CD0907E-B434-49A5-973A-20F8B28E6E59")]
    [TypeLibType((short)4304)]
    public interface _CProductInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProductID([In] bool Binary = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FormatProductID();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        bool ParseKey([In][MarshalAs(UnmanagedType.BStr)] string Key, [In] bool IsBinary = false);
        /// <summary>
        /// Customer comes back as a BSTR; both properties are get-only here, so this declaration
        /// has no setter slots.
        /// </summary>
        string Customer { [return: MarshalAs(UnmanagedType.BStr)] get; }
        DistributorEnum Distributor { get; }
    }
}
