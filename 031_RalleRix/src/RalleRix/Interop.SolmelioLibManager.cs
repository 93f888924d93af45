/*
 * Declares a COM logging interface. Entries are written with a type, a description and optional
 * context, category, link and result details, and an entry's end time is updated by an integer
 * identifier. Helpers return a caption for a log type and a context string. Members have no
 * managed body and are dispatched to the COM object behind the reference.
 */
#pragma warning disable 108, 114, 1591

namespace RalleRix
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Flags 4304 mean dispatchable, non-extensible, dual and hidden; vtable binding follows
    /// declaration order, so members must keep this order.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("95FB7829-501D-430F-9187-FB19E1141A25")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CLogManager
    {
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        void DisplayLog();
        
        /// <summary>
        /// Only LogType and Description are required; the six others take their
        /// DefaultParameterValue when omitted. So AddLog(type, "Saved") sends Context "", Category
        /// "", LinkID 0, LinkTarget "", ResultCode 0 and Result "". Strings go as BSTRs and the
        /// EvmeVio enum as its integer value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        int AddLog([System.Runtime.InteropServices.InAttribute()] EvmeVio.LogManagerTypeEnum LogType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Description, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Context, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Category, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int LinkID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LinkTarget, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int ResultCode, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Result);
        
        /// <summary>
        /// LogID is passed in by value; nothing comes back apart from an exception if the HRESULT
        /// signals failure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        void UpdateLogEndTime([System.Runtime.InteropServices.InAttribute()] int LogID);
        
        /// <summary>
        /// Maps a LogManagerTypeEnum value to a BSTR, which the runtime turns into a managed
        /// string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetLogTypeCaption([System.Runtime.InteropServices.InAttribute()] EvmeVio.LogManagerTypeEnum LogType);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CreateContext();
    }
}
