/*
 * Wraps a COM license object that returns expiration dates, counts and licensed flags. Every
 * member is an extern forwarded call with no managed logic. Some flags return an extra value
 * through an optional ref, such as a date or an express-only flag.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("00275C8E-9C18-4DE2-8C8B-94D678D14DD7")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFeaturesClass : _CFeatures, CFeatures {

        /// <summary>
        /// The GUID is a BSTR, and the DATE returned by COM is marshalled to System.DateTime.
        /// </summary>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime GetExpirationDateFromGuid(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string GUID);

        /// <summary>
        /// GetPayrollEmployeeCount and GetWTSLicenseCount return a 32-bit int straight from COM.
        /// </summary>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetPayrollEmployeeCount();

        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime GetPayrollExpirationDate();

        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetWTSLicenseCount();

        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsCCQPayrollLicensed();

        [DispId(0x60030005)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsCashierLicensed();

        /// <summary>
        /// ExpirationDate is an optional In/Out ref, so the date can be read back from the caller's
        /// variable after the call.
        /// </summary>
        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsDWanLicensed(
            [In()] 
            [Out()]  
            [Optional()]  
            ref System.DateTime ExpirationDate);

        /// <summary>
        /// CanRefreshLicence is optional with no DefaultParameterValue, so C# passes false when it
        /// is omitted. IsAdvancedDirectDepositLicensed has the same rule.
        /// </summary>
        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsDirectDepositLicensed(
            [In()]  
            [Optional()]  
            bool CanRefreshLicence);

        [DispId(0x60030008)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsAdvancedDirectDepositLicensed(
            [In()]  
            [Optional()]  
            bool CanRefreshLicence);

        [DispId(0x60030009)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsAutoTaskLicenced();

        [DispId(0x6003000A)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsBatchEmailLicensed();

        [DispId(0x6003000B)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsGEFLicensed();

        /// <summary>
        /// ExpressOnly is an optional In/Out ref bool, so its value after the call is a second
        /// result next to the returned flag.
        /// </summary>
        [DispId(0x6003000C)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSQLServerConnectionsLicensed(
            [In()]  
            [Out()]  
            [Optional()]  
            ref bool ExpressOnly);
    }
}
