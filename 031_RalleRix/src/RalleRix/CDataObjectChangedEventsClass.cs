/*
 * Wraps a COM collection of data-object change records and also acts as an event source. Push
 * records a change from a data object id, source form, reason and row id. Pop takes out a
 * CDataObjectChangedEvent, and Clear empties the collection. ProcessNext and ProcessAll work
 * through the entries and interact with subscribers of the Process event. GetEnumerator allows
 * foreach over what is queued.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections; // For IEnumerable
    
    
    /// <summary>
    /// ComSourceInterfaces names the COM event interface. Through it the runtime connects .NET
    /// handlers to the object's connection point, so the Process event below can fire into managed
    /// code.
    /// </summary>
    [ComImport()]
    [Guid("CE8984FB-8B01-4BBF-946A-F050A10716EF")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("RalleRix.__CDataObjectChangedEvents")]
    public class CDataObjectChangedEventsClass : _CDataObjectChangedEvents, CDataObjectChangedEvents, __CDataObjectChangedEvents_Event, IEnumerable {
        
        // Methods
        [DispId(1610809346)]
        public virtual extern void ProcessNext();
        
        [DispId(1610809347)]
        public virtual extern void ProcessAll();
        
        /// <summary>
        /// Returns the record as an interface, unlike Push, which takes its fields one by one.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObjectChangedEvent Pop();
        
        /// <summary>
        /// Dispatch id -4 is the new-enum slot. The marshaler turns it into an IEnumerator so
        /// queued records can be read with foreach.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        
        /// <summary>
        /// All four values are required. The two ids are BSTR strings, and RowID is a 32-bit int.
        /// </summary>
        [DispId(1610809349)]
        public virtual extern void Push([In()] [MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In()] [MarshalAs(UnmanagedType.BStr)] string SourceFormID, [In()] DataObjectChangedReason Reason, [In()] int RowID);
        
        /// <summary>
        /// Removes every entry at once, whereas Pop takes them out one at a time.
        /// </summary>
        [DispId(1610809350)]
        public virtual extern void Clear();
        /// <summary>
        /// Subscribing attaches a handler through the COM event interface named above. Handlers run
        /// when the COM object raises Process.
        /// </summary>
        public virtual extern event __CDataObjectChangedEvents_ProcessEventHandler Process;
    }
}
