/*
 * Declares a COM proxy whose attributes lack the FCanCreate type-library flag. It reads back three
 * strings through ref arguments, turns one string into another through CryptStringForWebService,
 * and exposes a read-only CustomerInformations property.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("AF52299E-FCAF-44A0-A3C4-0D0B8C4B3DFF")]
    public class CServSubscriptionClass : _CServSubscription, CServSubscription
    {
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RetreiveWebServiceInformations([In, Out, MarshalAs(UnmanagedType.BStr)] ref string URL, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string ServiceName, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Port);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CryptStringForWebService([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The property has only a getter, so callers cannot assign a CCustomerInformations through
        /// this proxy.
        /// </summary>
        public virtual extern CCustomerInformations CustomerInformations { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
