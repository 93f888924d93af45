/*
 * CoClass interface: new UserNotification() creates a UserNotificationClass, typed as
 * IUserNotification.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(UserNotificationClass))]
    [Guid("B13028C7-E76E-5550-B96D-93996E10DF39")]
    [ComImport]
    public interface UserNotification : IUserNotification
    {
    }
}
