/*
 * Declares a COM interface for a wizard object with three argument-free calls, Display,
 * InitializeWiz and HasChanged, plus one accessor that hands back an IDispatch tree view.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [ComImport, Guid("9ECBBE7E-4334-4EBE-9C31-B146BC15B54F"), TypeLibType((short) 0x10d0)]
    public interface _ISegmentAddWiz
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        void Display();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        void InitializeWiz();
        /// <summary>
        /// The tree view arrives through a ref IDispatch parameter rather than a return value, so
        /// callers pass a variable that the callee fills or replaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        void GetTreeViewObject([Out, In, MarshalAs(UnmanagedType.IDispatch)] ref object TreeView);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        void HasChanged();
    }
}
