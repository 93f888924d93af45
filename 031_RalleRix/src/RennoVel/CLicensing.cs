/*
 * Declares a COM interface with a bool check and a product-info getter, plus CLicensing.
 * CLicensing has no CoClass, so it cannot be created with new. ProductGUID defaults to an empty
 * string when omitted.
 */
using System.Runtime.InteropServices;

namespace RennoVel
{
    [Guid("A4606148-7E4F-468E-A763-CCA94820A980")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CLicensing
    {
        bool IsFullyLicensed([In, MarshalAs(UnmanagedType.BStr)] string ProductGUID = "");
        CProductInfo ProductInfo { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [Guid("DDEA2139-CA57-4C3C-B1E0-7925AE78D486")]
    [ComImport]
    public interface CLicensing : _CLicensing
    {
    }
}
