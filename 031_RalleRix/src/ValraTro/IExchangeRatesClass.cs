/*
 * Exposes one COM property as a get and set pair marked SpecialName. Both methods carry the same
 * DispId, which ties them to a single property holding a VBA.Collection.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{


  /// <summary>
  ///The CoClass IExchangeRatesClass.
  ///</summary>
  [ComImport()]
  [Guid("25A8975B-FD0A-4F1D-819B-26EEC2C256AD")]
  [ClassInterface(ClassInterfaceType.None)]
  public class IExchangeRatesClass : ValraTro._IExchangeRates, ValraTro.IExchangeRates
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [DispId(1745027074)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern VBA.Collection get_ExchangeRates();

    /// <summary>
    /// The collection is passed by reference as an interface pointer, so p0 may point to a
    /// different collection when the call returns.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [DispId(1745027074)]
    public virtual extern void set_ExchangeRates([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection p0);
  }
}
