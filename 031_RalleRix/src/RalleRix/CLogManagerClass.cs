/*
 * Wraps a COM log manager. Entries are added with a type, a description and optional context
 * fields, and are later updated by an int identifier. Captions and context strings come back as
 * BSTRs.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("78C9C095-C01E-47B6-9FA7-06C6612250FD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CLogManagerClass : _CLogManager, CLogManager {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        public virtual extern void DisplayLog();
        
        /// <summary>
        /// Only LogType and Description are required; omitted strings are sent as empty BSTRs and
        /// omitted ints as 0. The int result is the only identifier this class returns, and
        /// UpdateLogEndTime takes an int named LogID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        public virtual extern int AddLog(
                        [In()] EvmeVio.LogManagerTypeEnum LogType, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Description, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Context = "", 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Category = "", 
                        [In()] int LinkID = 0, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string LinkTarget = "", 
                        [In()] int ResultCode = 0, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Result = "");
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern void UpdateLogEndTime([In()] int LogID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLogTypeCaption([In()] EvmeVio.LogManagerTypeEnum LogType);
        
        /// <summary>
        /// Takes no input, so the returned string is produced entirely by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CreateContext();
    }
}
