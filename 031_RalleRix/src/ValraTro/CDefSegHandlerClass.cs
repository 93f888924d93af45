/*
 * Wraps a COM segment handler that turns event handling on or off per section name, adds segment
 * containers, sets or shows the default segment for a detail row, and validates sections. Methods
 * are called by the client, while the Request… events let the COM object pull account ids, values
 * and counts back from the client during its work. Execute, OnSynchronize and the events carry no
 * DispIds here.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Implementing LormeVio._ISyncAction adds Execute, which takes a progress reporter.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("F2CCC1DB-E593-46EC-8004-63AB74F78FEF")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("ValraTro.__CDefSegHandler\0")]
    public class CDefSegHandlerClass : _CDefSegHandler, CDefSegHandler, __CDefSegHandler_Event, LormeVio._ISyncAction {

        /// <summary>
        /// When KeepDefautSegmentEvent is omitted, false is passed. Value is passed as given, so
        /// the same section can be switched both ways.
        /// </summary>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IgnoreSectionEvents(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName, 
            [In()] 
            bool Value, 
            [In()] 
            bool KeepDefautSegmentEvent = false);

        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSectionEventsIgnored(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName);

        /// <summary>
        /// Returns the new container as an interface, built from the section name and a segment
        /// member passed input-only.
        /// </summary>
        [DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CSegmentContainer AddSegmentContainer(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName, 
            [In()] 
            [MarshalAs(UnmanagedType.Interface)] 
            EvmeVio.IMember SegmentMember);

        /// <summary>
        /// DetailRow defaults to 0 when omitted. ShowDefaultSegmentDetail follows the same rule.
        /// </summary>
        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetDefaultSegment(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName, 
            [In()] 
            int DetailRow = 0);

        /// <summary>
        /// DataValidationError is In/Out by ref, so after a call that returns false the caller
        /// reads whatever error object the COM side placed in it.
        /// </summary>
        [DispId(0x60030005)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Validate(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName, 
            [In()] 
            [Out()] 
            [MarshalAs(UnmanagedType.Interface)] 
            ref EvmeVio.IDataValidationError DataValidationError);

        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShowDefaultSegmentDetail(
            [In()] 
            [MarshalAs(UnmanagedType.BStr)] 
            string SectionName, 
            [In()] 
            int DetailRow = 0);

        [DispId(0x6003000B)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ResetDefaultSegment();

        /// <summary>
        /// SegmentDefs is optional, and the allowed values come back as a single BSTR string.
        /// </summary>
        [DispId(0x6003000C)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetAllowedSegmentValues(
            [In()] 
            bool ForDetailSection, 
            [In()]  
            [Optional()]  
            [MarshalAs(UnmanagedType.Interface)] 
            CSegmentDefs SegmentDefs);

        /// <summary>
        /// Progress is passed In/Out by ref, so the callee may replace the caller's reporter
        /// reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute(
            [In()] 
            [Out()] 
            [MarshalAs(UnmanagedType.Interface)] 
            ref LormeVio.IProgress Progress);
        /// <summary>
        /// Each of these events is tied to the COM source interface named on the class. Until a
        /// handler is added, the COM object has no sink for that event.
        /// </summary>
        public virtual extern event __CDefSegHandler_RequestAccountIdsEventHandler RequestAccountIds;
        public virtual extern event __CDefSegHandler_RequestValidationProgressStatusEventHandler RequestValidationProgressStatus;
        public virtual extern event __CDefSegHandler_RequestSegmentValueEventHandler RequestSegmentValue;
        public virtual extern event __CDefSegHandler_RequestDetailCountEventHandler RequestDetailCount;
        public virtual extern event __CDefSegHandler_RequestSectionMemberValueEventHandler RequestSectionMemberValue;
        public virtual extern event __CDefSegHandler_SetUnboundDefaultSegmentEventHandler SetUnboundDefaultSegment;
        public virtual extern event __CDefSegHandler_SegmentValidationFailedEventHandler SegmentValidationFailed;
        /// <summary>
        /// Unlike the other members, this one has no DispId or marshalling attributes and takes a
        /// plain bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
