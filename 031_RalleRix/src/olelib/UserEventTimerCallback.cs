/*
 * Through CoClass, new UserEventTimerCallback() creates a UserEventTimerCallbackClass, typed as
 * IUserEventTimerCallback.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(UserEventTimerCallbackClass))]
    [Guid("7CBBE4C5-2BDF-5A2C-992C-ABB15BBE9E76")]
    [ComImport]
    public interface UserEventTimerCallback : IUserEventTimerCallback
    {
    }
}
