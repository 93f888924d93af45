/*
 * Declares COM tax-setup methods. Each returns void and runs through COM interop with no managed
 * body, so its effect lies wholly in the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [ComImport, Guid("6969E9E0-1BBD-5144-BB43-A43901C45A6C"), TypeLibType(4304)]
    public interface _CTaxHelper
    {
        /// <summary>
        /// The country is passed as a RalleRix.DynaCountries enum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        void SetupTaxes([In] RalleRix.DynaCountries Country);
        [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetupHoldbackTaxes();
        /// <summary>
        /// TaxRate marshals as a COM CURRENCY, a fixed-point value scaled by 10000, so digits
        /// beyond four decimal places cannot be carried. TaxesIncluded is in/out, so the callee may
        /// change the caller's flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050007)]
        void SetupOutsideCanadaTaxes([In, MarshalAs(UnmanagedType.Currency)] decimal TaxRate, [In, MarshalAs(UnmanagedType.BStr)] string TaxCodeId, [In, Out, Optional, DefaultParameterValue(false)] ref bool TaxesIncluded);
        /// <summary>
        /// TaxCodeId crosses as a SAFEARRAY of VARIANTs passed by reference, so the callee may
        /// replace or resize the array the caller holds.
        /// </summary>
        [DispId(0x6005000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CreateTaxGroup([In, MarshalAs(UnmanagedType.BStr)] string TaxGroupId, [In] bool MakeDefault, [In] bool TaxesIncluded, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT), In, Out] ref object[] TaxCodeId);
    }
}
