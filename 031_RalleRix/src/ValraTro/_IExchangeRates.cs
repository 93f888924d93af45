/*
 * Declares a COM interface exposing one read/write property, ExchangeRates, as a pair of accessor
 * methods that share the same DispId.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [Guid("04B466FF-2050-4967-AF50-56CE79B03B6B"), TypeLibType((short) 0x10d0), ComImport]
    public interface _IExchangeRates
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        Collection get_ExchangeRates();
        /// <summary>
        /// The setter takes the Collection by reference, so the COM side may replace the caller's
        /// variable during assignment.
        /// </summary>
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_ExchangeRates([MarshalAs(UnmanagedType.Interface), In, Out] ref Collection p0);
    }
}
