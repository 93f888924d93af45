/*
 * Declares a COM interface whose calls the runtime forwards to an unmanaged object; it has no
 * managed body and keeps no state of its own. A caller adds entries from other COM objects
 * (actions, event parameters, sections, tables, members and controls) through the Add methods, can
 * call Sort, and calls Display, which returns a CMenuItem. Any order these calls need is set by
 * the unmanaged object, not here.
 */
namespace BelraRen
{
    using RalleRix;
    using EvmeVio;
    using LormeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Member order fixes the vtable slots the runtime calls through, so members must not be
    /// reordered, inserted or removed; each DispId names the same member for late-bound callers.
    /// </summary>
    [ComImport, Guid("D071C6E0-A607-423A-9D5A-4BE27FA074B3"), TypeLibType((short) 0x10d0)]
    public interface _CParamBuilderHelper
    {
        /// <summary>
        /// X and Y are optional to COM clients; a C# caller that leaves them out passes zero for
        /// each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)][return: MarshalAs(UnmanagedType.Interface)]
        CMenuItem Display([In, Optional] int X, [In, Optional] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        void Sort();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        void AddDefaultVariables();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        void AddScriptApp();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        void AddDefaultFunctions();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        void AddExpressionEditor();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
        void AddQueryEditor();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        void AddFormActions([In, MarshalAs(UnmanagedType.Interface)] CActions FormActions);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        void AddGlobalActions([In, MarshalAs(UnmanagedType.Interface)] CActions GlobalActions);
        /// <summary>
        /// A caller that leaves out CustomParameters passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        void AddEventParameters([In, MarshalAs(UnmanagedType.Interface)] CParameters EventParameters, [In] bool CustomParameters = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        void AddSections([In, MarshalAs(UnmanagedType.Interface)] ISections Sections, [In] AvailableMembers AvailableDataTypes);
        /// <summary>
        /// Section is passed by reference, so the callee may replace the object that the caller's
        /// variable points to after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        void AddTable([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISection Section);
        /// <summary>
        /// MenuItem and TableName may both be left out by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        void AddFields([In, MarshalAs(UnmanagedType.Interface)] IMembers Members, [In, MarshalAs(UnmanagedType.Interface), Optional, IDispatchConstant] CMenuItem MenuItem, [In, MarshalAs(UnmanagedType.BStr)] string TableName = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
        void AddControls([In, MarshalAs(UnmanagedType.Interface)] CControls Controls, [In] DynaObjectType DesignerObjectType);
    }
}
