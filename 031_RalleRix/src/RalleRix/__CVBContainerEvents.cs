#pragma warning disable 1591

namespace RalleRix
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Hidden, non-extensible dispinterface; because calls arrive by DispId, each id must stay
    /// unchanged, while reordering members is harmless.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("7323B9EC-367C-47E8-BF16-49C3FACB0782")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface __CVBContainerEvents
    {
        
        /// <summary>
        /// PreserveSig keeps the signature as declared, so no HRESULT is turned into an exception;
        /// Load passes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Load();
        
        /// <summary>
        /// Cancel is a 16-bit short passed in and out, so a value a handler writes is marshaled
        /// back to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Unload(
                    [System.Runtime.InteropServices.InAttribute()]
                    [System.Runtime.InteropServices.OutAttribute()]
                    ref short Cancel);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Resize();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Activate();
        
        /// <summary>
        /// KeyCode and Shift are both 16-bit in/out values, so a handler may change either and the
        /// component receives the change.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyDown(
                     [System.Runtime.InteropServices.InAttribute()]
                     [System.Runtime.InteropServices.OutAttribute()]
                     ref short KeyCode, 
                     [System.Runtime.InteropServices.InAttribute()]
                     [System.Runtime.InteropServices.OutAttribute()]
                     ref short Shift);
        
        /// <summary>
        /// Single 16-bit in/out argument; a handler can replace the value before it returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyPress(
                      [System.Runtime.InteropServices.InAttribute()]
                      [System.Runtime.InteropServices.OutAttribute()]
                      ref short KeyAscii);
        
        /// <summary>
        /// Same shape as KeyDown, with both shorts marshaled back to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KeyUp(
                   [System.Runtime.InteropServices.InAttribute()]
                   [System.Runtime.InteropServices.OutAttribute()]
                   ref short KeyCode, 
                   [System.Runtime.InteropServices.InAttribute()]
                   [System.Runtime.InteropServices.OutAttribute()]
                   ref short Shift);
        
        /// <summary>
        /// Both Cancel and UnloadMode are in/out 16-bit values, so a handler can change either
        /// before it returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void QueryUnload(
                         [System.Runtime.InteropServices.InAttribute()]
                         [System.Runtime.InteropServices.OutAttribute()]
                         ref short Cancel, 
                         [System.Runtime.InteropServices.InAttribute()]
                         [System.Runtime.InteropServices.OutAttribute()]
                         ref short UnloadMode);
    }
    
    /// <summary>
    /// Delegate for Load; like every delegate below it is ComVisible(false), which keeps these
    /// handler types out of COM exposure.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_LoadEventHandler();
    
    /// <summary>
    /// Mirrors Unload; the ref short lets a handler hand a changed Cancel value back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_UnloadEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short Cancel);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_ResizeEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_ActivateEventHandler();
    
    /// <summary>
    /// Mirrors KeyDown parameter for parameter, both shorts by reference.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_KeyDownEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short KeyCode, 
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short Shift);
    
    /// <summary>
    /// Mirrors KeyPress with its single ref short.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_KeyPressEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short KeyAscii);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_KeyUpEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short KeyCode, 
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short Shift);
    
    /// <summary>
    /// Mirrors QueryUnload, with both shorts by reference in the same order as the sink method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CVBContainerEvents_QueryUnloadEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short Cancel, 
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    ref short UnloadMode);
}
