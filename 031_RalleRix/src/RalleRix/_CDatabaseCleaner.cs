/*
 * Declares a COM interface whose one Execute call takes a progress object by reference and returns
 * success as a bool.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComImport, Guid("2905AA65-17FC-59C7-A57B-BB8441A9C229"), TypeLibType(4304)]
    public interface _CDatabaseCleaner
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In][Out][MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
    }
}
