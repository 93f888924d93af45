/*
 * Wraps a native COM task object. Creating a TaskClass makes the runtime instantiate the COM class
 * registered under the attribute's GUID. Every member is an extern InternalCall stub with no
 * managed body, so each call goes to that native object through the interfaces the class
 * implements. Triggers are addressed by the short index that CreateTrigger returns and that
 * GetTrigger, GetTriggerString and DeleteTrigger take. Text goes in as strings marshaled per call,
 * while the text getters return a plain int rather than a string.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so callers reach these
    /// members as declared here or through ITask and Task. FCanCreate marks the class as creatable
    /// with new.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("148BD520-A2AB-11CE-B11F-00AA00530503")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class TaskClass : ITask, Task {
        
        /// <summary>
        /// The new trigger's index comes back in piNewTrigger. Keep it, because DeleteTrigger,
        /// GetTrigger and GetTriggerString identify a trigger only by that short index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern ITaskTrigger CreateTrigger(out short piNewTrigger);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteTrigger([InAttribute()] short iTrigger);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetTriggerCount();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern ITaskTrigger GetTrigger([InAttribute()] short iTrigger);
        
        /// <summary>
        /// Returns an int, not a string, so no text marshaling happens and the caller receives the
        /// raw native value; GetComment, GetCreator, GetAccountInformation, GetApplicationName,
        /// GetParameters and GetWorkingDirectory are declared the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetTriggerString([InAttribute()] short iTrigger);
        
        /// <summary>
        /// pstBegin and pstEnd bound the time window. pCount is both in and out, so set it before
        /// the call and read it afterwards for the value the native side wrote back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetRunTimes([InAttribute()] ref SYSTEMTIME pstBegin, [InAttribute()] ref SYSTEMTIME pstEnd, [InAttribute()] [OutAttribute()] ref short pCount, out SYSTEMTIME rgstTaskTimes);
        
        /// <summary>
        /// pstNextRun is marked both In and Out, so the struct passed in is sent and then
        /// overwritten with the native result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetNextRunTime([InAttribute()] [OutAttribute()] ref SYSTEMTIME pstNextRun);
        
        /// <summary>
        /// Minutes travel as a short, so no value above 32,767 can be expressed; GetIdleWait
        /// returns the same short type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetIdleWait([InAttribute()] short wMinutes);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetIdleWait();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Run();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
        
        /// <summary>
        /// hwndParent is a 32-bit int window handle, and dwReserved defaults to 0, so callers can
        /// pass just the parent window.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void EditWorkItem([InAttribute()] int hwndParent, [InAttribute()] int dwReserved = 0);
        
        /// <summary>
        /// pstLastRun is out only, so its prior contents are not sent to the native side and it is
        /// filled by the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetMostRecentRunTime(out SYSTEMTIME pstLastRun);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetStatus();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetExitCode();
        
        /// <summary>
        /// LPWStr marshaling copies the string into a null-terminated UTF-16 buffer for the length
        /// of the call, and each string setter below does the same.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetComment([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszComment);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetComment();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetCreator([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszCreator);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetCreator();
        
        /// <summary>
        /// rgbData is a ref to one byte, so the native side gets that byte's address and reads
        /// cbData bytes from there. Pass ref buffer[0] with cbData no larger than buffer.Length;
        /// for example, cbData 4 covers buffer[0] to buffer[3]. Because cbData is a short, one call
        /// can carry at most 32,767 bytes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetWorkItemData([InAttribute()] short cbData, [InAttribute()] ref byte rgbData);
        
        /// <summary>
        /// pcbData is in and out: send the buffer size and read back the byte count the native side
        /// reports. prgbData, like rgbData above, is the address of the first byte of the caller's
        /// buffer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetWorkItemData([InAttribute()] [OutAttribute()] ref short pcbData, [InAttribute()] ref byte prgbData);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetErrorRetryCount([InAttribute()] short wRetryCount);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetErrorRetryCount();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetErrorRetryInterval([InAttribute()] short wRetryInterval);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetErrorRetryInterval();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetFlags([InAttribute()] int dwFlags);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetFlags();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetAccountInformation([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszAccountName, [InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszPassword);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetAccountInformation();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetApplicationName([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszApplicationName);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetApplicationName();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetParameters([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszParameters);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetParameters();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetWorkingDirectory([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pwszWorkingDirectory);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetWorkingDirectory();
        
        /// <summary>
        /// Priority is an untyped int, and nothing here checks its range, so any value goes
        /// straight to the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetPriority([InAttribute()] int dwPriority);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetPriority();
        
        /// <summary>
        /// Carries a flag value separate from the one SetFlags and GetFlags use. Both are plain
        /// 32-bit ints with no enum type, so any bit pattern compiles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetTaskFlags([InAttribute()] int dwFlags);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetTaskFlags();
        
        /// <summary>
        /// The value is a signed int, so the largest expressible time is 2,147,483,647. In the
        /// milliseconds the parameter name gives, one hour is 3,600,000.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetMaxRunTime([InAttribute()] int dwMaxRunTimeMS);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetMaxRunTime();
    }
}
