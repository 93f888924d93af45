/*
 * COM contract for an action that runs against a CProperties set through Execute and opens an
 * editor through ShowEditor, with both reporting their result as a bool.
 */
namespace RalleRix
{
    using LormeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("01C7427F-1C60-46E5-9F65-40398390A7C9"), TypeLibType((short) 0x10d0)]
    public interface _IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// AutoCompleted is an optional in/out flag that defaults to false and can be set by the
        /// callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        bool ShowEditor([Optional, DefaultParameterValue(false), In, Out] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
}
