/*
 * Declares managed views of COM types. There are two enums whose values travel as plain integers.
 * There are also two creatable COM classes whose extern methods have no managed body and forward
 * each call to the underlying COM object.
 */
using System;
using System.Runtime.InteropServices;
namespace AlmeVan
{
    [Guid("27920DD9-E5F7-42DE-9D3F-2DD2BD876F7E")]
    public enum AvailAmntDateEnum
    {
        /// <summary>
        /// The language default numbers these values: aadToday is 0 and aadLastYear is 1.
        /// </summary>
        aadToday,
        aadLastYear
    }

    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("233185D1-AD91-4212-819C-3171DC850CC5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CBarCodeHelperClass : _CBarCodeHelper, CBarCodeHelper
    {
        [DispId(1610809348)]
        public virtual extern void ClearBarCode([In] bool blnClearProperties = false, [In] enuBarCodeProperty PropertyToClear = enuBarCodeProperty.bcpAll);
        [DispId(1610809349)]
        public virtual extern void ClearProperties([In] enuBarCodeProperty PropertyToClear = enuBarCodeProperty.bcpAll);
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object IsPropertyDefined([In] enuBarCodeProperty BarCodeProperty);
    }

    [Guid("F9B38C2A-4D82-49B7-8A59-88A5B7721BC5")]
    public enum AcctHistoryTrxTypeEnum
    {
        /// <summary>
        /// ahttDebit is pinned at 1, so ahttCredit becomes 2, and 0 names no member.
        /// </summary>
        ahttDebit = 1,
        ahttCredit
    }

    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("D848A81A-2A77-4B87-A6EA-146CB0F4E6AA")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CCountryHelperClass : _CCountryHelper, CCountryHelper
    {
        [DispId(1610809345)]
        public virtual extern int CreateCountry([In][MarshalAs(UnmanagedType.BStr)] string CountryName);
    }
}
