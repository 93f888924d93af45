/*
 * Wraps a COM notification object. SetBalloonInfo, SetBalloonRetry, SetIconInfo and PlaySound
 * configure it, and then Show displays it and is handed an IQueryContinue object and a poll
 * interval. Strings go through LPWStr marshaling, and the icon is a 32-bit int handle.
 */
namespace olelib {
    using System.Runtime.InteropServices;

    [ComImportAttribute()]
    [GuidAttribute("0010890E-8789-413C-ADBC-48F5B511B3AF")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class UserNotificationClass : IUserNotification, UserNotification {

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetBalloonInfo([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszTitle, [InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszText, [InAttribute()] int dwInfoFlags);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetBalloonRetry([InAttribute()] int dwShowTime, [InAttribute()] int dwInterval, [InAttribute()] int cRetryCount);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetIconInfo([InAttribute()] int hIcon, [InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszToolTip);

        /// <summary>
        /// pqc is passed as a COM interface pointer together with dwContinuePollInterval, the
        /// period at which the native side consults it. Call the setters first so Show has the
        /// title, text and icon to display.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Show([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IQueryContinue pqc, [InAttribute()] int dwContinuePollInterval);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PlaySound([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszSoundName);
    }
}
