/*
 * CoClass interface: new UserEventTimer() creates a UserEventTimerClass, reached through
 * IUserEventTimer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace olelib
{
    [CoClass(typeof(UserEventTimerClass))]
    [Guid("9A45D944-77A3-5E84-9AC5-244A72923843")]
    [ComImport]
    public interface UserEventTimer : IUserEventTimer
    {
    }
}
