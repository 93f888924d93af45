/*
 * Declares a COM proxy whose attributes lack the FCanCreate type-library flag. It turns a GUID
 * string into a DateTime, offers two parameterless calls that return bool, and has
 * DisplayRestrictionScreen, which takes nothing and returns nothing.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("573AB12A-6825-4397-B00B-317023EE5695"), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class CSubscriptionClass : _CSubscription, CSubscription
    {
        /// <summary>
        /// The COM DATE result is marshalled to a DateTime value.
        /// </summary>
        [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime GetExpirationDateFromGuid([In, MarshalAs(UnmanagedType.BStr)] string GUID);
        [DispId(0x60020008), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSubscription();
        [DispId(0x60020009), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CheckLastOpenDate();
        [DispId(0x6002000a), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DisplayRestrictionScreen();
    }
}
