/*
 * Declares managed wrappers for COM classes and enumerations in the EvmeVio namespace. Each
 * wrapper class is marked ComImport with a class GUID, so constructing one asks COM to create that
 * object. Every extern member is forwarded by the runtime to the COM object rather than run as
 * managed code, so no managed state is kept here and all state lives behind the COM interfaces.
 * CSectionEventsClass offers a set of Raise methods, many passing Cancel, Handled or value
 * arguments back by reference, next to .NET events sourced from __CSectionEvents. The add-on
 * classes expose an add-on, its identity, licensing and XML loading, plus a keyed add-on
 * collection, and the enums fix the integers exchanged across the COM boundary.
 */
namespace EvmeVio
{
   /// <summary>
   /// ComImport with the Guid names the COM class to create, and FCanCreate marks it creatable.
   /// ComSourceInterfaces names __CSectionEvents as the outgoing interface whose calls surface as
   /// the event members further down; the trailing \0 ends that list of interface names.
   /// ClassInterfaceType.None means no class interface is generated, so callers reach these members
   /// through _CSectionEvents, CSectionEvents or __CSectionEvents_Event.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
   [System.Runtime.InteropServices.Guid("4E182B42-718A-4585-9261-373A1B251779")]
   [System.Runtime.InteropServices.ComSourceInterfaces("EvmeVio.__CSectionEvents\0")]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   public class CSectionEventsClass : _CSectionEvents, CSectionEvents, __CSectionEvents_Event
   {
      /// <summary>
      /// Cancel is In/Out by reference: the caller's value goes in, and whatever the COM side
      /// leaves in it is copied back into the caller's variable after the call, so read it only
      /// once the call returns. The DispIds in this class rise by one per method in declaration
      /// order, from 1610809344 here to 1610809375 on RaiseFormatValue, 32 methods in all.
      /// Late-bound callers find members by these ids, so each must stay paired with its method.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809344)]
      public extern virtual void RaiseBeforeAdd([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Takes no arguments, so nothing flows back to the caller, unlike the Before variants that
      /// return Cancel.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809345)]
      public extern virtual void RaiseAfterAdd();
      /// <summary>
      /// Both arguments travel in and back out. DataValidationError is marshaled as a COM interface
      /// pointer, and the caller's variable holds whatever reference the COM side leaves in it,
      /// which can differ from the one passed in.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809346)]
      public extern virtual void RaiseBeforeDelete([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
      /// <summary>
      /// Same argument shape as RaiseBeforeDelete, so Cancel and DataValidationError both come back
      /// to the caller; only the DispId tells the two apart on the COM side.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809347)]
      public extern virtual void RaiseBeginDelete([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
      /// <summary>
      /// Parameterless, so a caller learns nothing back from the call.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809348)]
      public extern virtual void RaiseAfterDelete();
      /// <summary>
      /// IsNewRecord is In only, so a change made to it by the callee is not returned; only Cancel
      /// comes back.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809349)]
      public extern virtual void RaiseBeforeSave([System.Runtime.InteropServices.In] System.Boolean IsNewRecord, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Unlike RaiseBeforeSave it carries no IsNewRecord flag, only the returned Cancel.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809350)]
      public extern virtual void RaiseBeforeSaveNew([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Same signature as RaiseBeforeSave: IsNewRecord goes in only and Cancel round-trips.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809351)]
      public extern virtual void RaiseBeginSave([System.Runtime.InteropServices.In] System.Boolean IsNewRecord, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Same signature as RaiseBeginSave; Cancel is the only value read back.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809352)]
      public extern virtual void RaiseEndSave([System.Runtime.InteropServices.In] System.Boolean IsNewRecord, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// IsNewRecord is the only argument and it is In only, so there is no Cancel to read
      /// afterwards.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809353)]
      public extern virtual void RaiseAfterSave([System.Runtime.InteropServices.In] System.Boolean IsNewRecord);
      /// <summary>
      /// Parameterless; compare RaiseAfterSave, which takes IsNewRecord.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809354)]
      public extern virtual void RaiseAfterSaveNew();
      /// <summary>
      /// Cancel round-trips by reference, as in the other Before methods.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809355)]
      public extern virtual void RaiseBeforeCancel([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Parameterless.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809356)]
      public extern virtual void RaiseAfterCancel();
      /// <summary>
      /// Final goes in only, while Cancel and DataValidationError both come back. A caller
      /// therefore gets two results from one call: the flag, and a possibly replaced error object
      /// reference.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809357)]
      public extern virtual void RaiseValidate([System.Runtime.InteropServices.In] System.Boolean Final, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
      /// <summary>
      /// Cancel round-trips by reference.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809358)]
      public extern virtual void RaiseBeforeOpenDataSet([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Cancel);
      /// <summary>
      /// Parameterless notification; nothing returns to the caller.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809359)]
      public extern virtual void RaiseInitialFetchComplete();
      /// <summary>
      /// Progress and MaxProgress are both In-only 32-bit integers, so the call reports values
      /// outward and returns nothing.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809360)]
      public extern virtual void RaiseFetchProgress([System.Runtime.InteropServices.In] System.Int32 Progress, [System.Runtime.InteropServices.In] System.Int32 MaxProgress);
      /// <summary>
      /// Like the next four methods, it takes no arguments, so each call only signals through its
      /// DispId.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809361)]
      public extern virtual void RaiseFetchComplete();
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809362)]
      public extern virtual void RaiseAfterOpenDataSet();
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809363)]
      public extern virtual void RaiseAfterResyncOnConflict();
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809364)]
      public extern virtual void RaiseAfterRollback();
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809365)]
      public extern virtual void RaiseRecordLoaded();
      /// <summary>
      /// Member is marshaled as a COM interface pointer and is In only, so the caller's reference
      /// is not replaced by the call.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809366)]
      public extern virtual void RaiseBeforeValueChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      /// <summary>
      /// CurrentRecordOnly is an In-only Boolean next to the Member pointer; neither comes back.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809367)]
      public extern virtual void RaiseValueChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [System.Runtime.InteropServices.In] System.Boolean CurrentRecordOnly);
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809368)]
      public extern virtual void RaiseAfterValueChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      /// <summary>
      /// Same argument shape as RaiseValueChanged, with its own DispId.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809369)]
      public extern virtual void RaiseRefreshValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [System.Runtime.InteropServices.In] System.Boolean CurrentRecordOnly);
      /// <summary>
      /// Takes a single In-only Member interface pointer, like the three methods after it.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809370)]
      public extern virtual void RaiseSourceChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809371)]
      public extern virtual void RaiseDefaultValueChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809372)]
      public extern virtual void RaiseVisibilityChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809373)]
      public extern virtual void RaiseReadOnlyChanged([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);
      /// <summary>
      /// Value is an object marshaled as a VARIANT in both directions (UnmanagedType.Struct on
      /// object), so the COM side can put any VARIANT-compatible value there and the caller sees it
      /// in its variable after the call.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809374)]
      public extern virtual void RaiseRequestVirtualValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);
      /// <summary>
      /// Handled and FormattedValue both round-trip. FormattedValue crosses as a BSTR, so the
      /// caller reads a .NET string back after the call, next to the Handled flag.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809375)]
      public extern virtual void RaiseFormatValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool Handled, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref System.String FormattedValue);
        /// <summary>
        /// The 32 events are extern: adding or removing a handler goes through the runtime's
        /// implementation of __CSectionEvents_Event, which connects to the COM object's
        /// __CSectionEvents source interface. Each delegate type __CSectionEvents_*EventHandler
        /// fixes the handler signature for its event.
        /// </summary>
        public virtual extern event __CSectionEvents_BeforeAddEventHandler BeforeAdd;
        public virtual extern event __CSectionEvents_AfterAddEventHandler AfterAdd;
        public virtual extern event __CSectionEvents_BeforeDeleteEventHandler BeforeDelete;
        public virtual extern event __CSectionEvents_BeginDeleteEventHandler BeginDelete;
        public virtual extern event __CSectionEvents_AfterDeleteEventHandler AfterDelete;
        /// <summary>
        /// Subscribing here attaches the handler through the COM event connection, not a managed
        /// delegate field.
        /// </summary>
        public virtual extern event __CSectionEvents_BeforeSaveEventHandler BeforeSave;
        public virtual extern event __CSectionEvents_BeforeSaveNewEventHandler BeforeSaveNew;
        public virtual extern event __CSectionEvents_BeginSaveEventHandler BeginSave;
        public virtual extern event __CSectionEvents_EndSaveEventHandler EndSave;
        public virtual extern event __CSectionEvents_AfterSaveNewEventHandler AfterSaveNew;
        public virtual extern event __CSectionEvents_AfterSaveEventHandler AfterSave;
        public virtual extern event __CSectionEvents_BeforeCancelEventHandler BeforeCancel;
        public virtual extern event __CSectionEvents_AfterCancelEventHandler AfterCancel;
        /// <summary>
        /// A handler attached here is reached only through the COM source interface once the COM
        /// object fires it.
        /// </summary>
        public virtual extern event __CSectionEvents_ValidateEventHandler Validate;
        public virtual extern event __CSectionEvents_BeforeOpenDataSetEventHandler BeforeOpenDataSet;
        public virtual extern event __CSectionEvents_AfterOpenDataSetEventHandler AfterOpenDataSet;
        public virtual extern event __CSectionEvents_InitialFetchCompleteEventHandler InitialFetchComplete;
        public virtual extern event __CSectionEvents_FetchProgressEventHandler FetchProgress;
        public virtual extern event __CSectionEvents_FetchCompleteEventHandler FetchComplete;
        public virtual extern event __CSectionEvents_AfterResyncOnConflictEventHandler AfterResyncOnConflict;
        public virtual extern event __CSectionEvents_AfterRollbackEventHandler AfterRollback;
        public virtual extern event __CSectionEvents_RecordLoadedEventHandler RecordLoaded;
        public virtual extern event __CSectionEvents_BeforeValueChangedEventHandler BeforeValueChanged;
        public virtual extern event __CSectionEvents_ValueChangedEventHandler ValueChanged;
        public virtual extern event __CSectionEvents_AfterValueChangedEventHandler AfterValueChanged;
        public virtual extern event __CSectionEvents_RefreshValueEventHandler RefreshValue;
        public virtual extern event __CSectionEvents_DataSourceChangedEventHandler DataSourceChanged;
        public virtual extern event __CSectionEvents_DefaultValueChangedEventHandler DefaultValueChanged;
        public virtual extern event __CSectionEvents_VisibilityChangedEventHandler VisibilityChanged;
        public virtual extern event __CSectionEvents_ReadOnlyChangedEventHandler ReadOnlyChanged;
        public virtual extern event __CSectionEvents_RequestVirtualValueEventHandler RequestVirtualValue;
        public virtual extern event __CSectionEvents_FormatValueEventHandler FormatValue;
   }
}

namespace EvmeVio
{
   /// <summary>
   /// The Guid ties this enum to its type-library entry. Its members are plain integers across the
   /// COM boundary, so renumbering a member changes what the COM side receives.
   /// </summary>
   [System.Runtime.InteropServices.Guid("101B027B-FC9A-4B1B-ACD4-69C67A46A1C5")]
   public enum CachingModeEnum
   {
      /// <summary>
      /// cmRow is 0, which is default(CachingModeEnum), so an unassigned field of this type reads
      /// as cmRow.
      /// </summary>
      cmRow = 0,
      cmTable = 1,
   }
}

namespace EvmeVio
{
   [System.Runtime.InteropServices.Guid("B7648844-2846-4326-9C3E-B84180AEAA09")]
   public enum ConflictVisibilityEnum
   {
      /// <summary>
      /// cvDefault is 0, so an unassigned ConflictVisibilityEnum reads as cvDefault.
      /// </summary>
      cvDefault = 0,
      cvIgnore = 1,
      cvAlwaysHide = 2,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Member values do not follow declaration order and leave gaps: 4 to 7, 10, 14 and 20 name
   /// nothing. Compare with equality, not by position or ordering.
   /// </summary>
   [System.Runtime.InteropServices.Guid("A998C256-F68B-452E-883D-41543ED5FD27")]
   public enum DataSetEvents
   {
      /// <summary>
      /// dsBeforeAdd is 0, so default(DataSetEvents) reads as dsBeforeAdd, not as "no event".
      /// </summary>
      dsBeforeAdd = 0,
      dsAfterAdd = 1,
      dsBeforeDelete = 8,
      dsBeginDelete = 23,
      dsAfterDelete = 9,
      dsBeforeSave = 2,
      dsBeforeSaveNew = 17,
      dsBeginSave = 25,
      dsEndSave = 22,
      /// <summary>
      /// 3 equals dsAfterAdd | dsBeforeSave (1 | 2), so these values are not bit flags and must not
      /// be combined with OR.
      /// </summary>
      dsAfterSave = 3,
      dsAfterSaveNew = 13,
      dsBeforeCancel = 15,
      dsAfterCancel = 16,
      dsBeforeOpenDataSet = 18,
      dsAfterOpenDataSet = 19,
      dsBeforeRecordPosted = 24,
      dsAfterRecordPosted = 11,
      dsOnNoRecord = 12,
      dsAfterValidate = 21,
      dsRecordLoaded = 26,
      dsValidate = 27,
      dsValueChanged = 28,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Declared as 2 then 1; default(DataSetResyncEnum) is 0, which names no member.
   /// </summary>
   [System.Runtime.InteropServices.Guid("42EF78AC-9B90-4AC3-A080-EF92F37532DA")]
   public enum DataSetResyncEnum
   {
      dsResyncAllValues = 2,
      dsResyncUnderlyingValues = 1,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Each of the 30 members is a distinct power of two, using bits 0 through 29 once each, so
   /// OR-ing members never collides. For example, dtVarchar | dtMemo is 2 | 8 = 10, and (mask &amp;
   /// dtMemo) != 0 tests one bit. Without the Flags attribute, ToString on 10 yields "10" rather
   /// than member names.
   /// </summary>
   [System.Runtime.InteropServices.Guid("C5A91B54-E3C9-44EB-A723-B7F6935EDA10")]
   public enum DataTypeEnum
   {
      /// <summary>
      /// dtUnknown is 1, not 0, so default(DataTypeEnum) is 0, which names no member.
      /// </summary>
      dtUnknown = 1,
      dtBoolean = 128,
      dtVarchar = 2,
      dtMemo = 8,
      dtDate = 32,
      dtBinary = 4,
      dtTinyInt = 512,
      dtInteger = 16,
      dtNumeric = 64,
      dtMoney = 256,
      dtFloat = 32768,
      dtPicture = 8192,
      dtObject = 1024,
      dtDetail = 2048,
      dtCustom = 4096,
      dtExternalID = 16384,
      dtIdentity = 65536,
      dtReal = 131072,
      dtSmallInt = 262144,
      dtBigInt = 524288,
      dtUniqueIdentifier = 1048576,
      dtSystemExternalID = 2097152,
      dtDateTime = 4194304,
      dtRowPosition = 8388608,
      dtNotes = 16777216,
      dtAttachments = 33554432,
      dtList = 67108864,
      dtPassword = 134217728,
      dtEnumDescription = 268435456,
      /// <summary>
      /// 536870912 is 2^29, the highest bit used; bit 31 stays clear, so every member is positive.
      /// </summary>
      dtTime = 536870912,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Four consecutive negative values, rising by one from -2147221503 to -2147221500.
   /// default(DataValidationErrorEnum) is 0, which names none of them.
   /// </summary>
   [System.Runtime.InteropServices.Guid("CDF48C5B-9F85-4E23-BD98-01872932667B")]
   public enum DataValidationErrorEnum
   {
      dveValidation = -2147221503,
      dveValidationRequired = -2147221502,
      dveValidationDuplicate = -2147221501,
      dveValidationInfo = -2147221500,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values run 0 through 4 without gaps; dsStateClosed is 0 and so is the default of this type.
   /// </summary>
   [System.Runtime.InteropServices.Guid("313401C8-4080-42AB-951E-AB6EB5730822")]
   public enum DatasetStateEnum
   {
      dsStateClosed = 0,
      dsStateConnecting = 1,
      dsStateExecuting = 2,
      dsStateFetching = 3,
      dsStateOpen = 4,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values run 0 through 17 without gaps, so a range check against 0 and 17 covers every named
   /// member; dsRecOK is the default.
   /// </summary>
   [System.Runtime.InteropServices.Guid("4259FFE3-3947-4827-BC34-BC42B88097D2")]
   public enum DatasetStatusEnum
   {
      dsRecOK = 0,
      dsRecNew = 1,
      dsRecModified = 2,
      dsRecDeleted = 3,
      dsRecUnmodified = 4,
      dsRecInvalid = 5,
      dsRecMultipleChanges = 6,
      dsRecPendingChanges = 7,
      dsRecCanceled = 8,
      dsRecCantRelease = 9,
      dsRecConcurrencyViolation = 10,
      dsRecIntegrityViolation = 11,
      dsRecMaxChangesExceeded = 12,
      dsRecObjectOpen = 13,
      dsRecOutOfMemory = 14,
      dsRecPermissionDenied = 15,
      dsRecSchemaViolation = 16,
      dsRecDBDeleted = 17,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values are 0, 1, 2 and 9, leaving 3 to 8 unnamed. An ordered test such as level &gt;=
   /// dlShowMessageForWarningAndErrorEvents also admits dlLogVerboseDebugInfo, because 9 &gt; 2.
   /// </summary>
   [System.Runtime.InteropServices.Guid("3A03D7A5-E9D3-4635-83ED-C7DCE7834ED4")]
   public enum DebugLevelEnum
   {
      dlNoDebugging = 0,
      dlLogDebugAndTerminateInfo = 1,
      dlShowMessageForWarningAndErrorEvents = 2,
      dlLogVerboseDebugInfo = 9,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Each of the 11 members is a distinct power of two, using bits 0 through 10. For example,
   /// dotForm | dotReport is 1 | 2 = 3, and each bit can be tested on its own.
   /// </summary>
   [System.Runtime.InteropServices.Guid("3B52CB44-E1D4-437F-B006-117A689BDF3D")]
   public enum DynaObjectType
   {
      dotForm = 1,
      dotFormDetail = 4,
      dotReport = 2,
      dotDataObject = 8,
      /// <summary>
      /// dotNone is 16, not 0, so default(DynaObjectType) is 0 rather than dotNone and names no
      /// member.
      /// </summary>
      dotNone = 16,
      dotFormExtended = 32,
      dotFormVirtual = 64,
      dotReportVirtual = 128,
      dotDataObjectOutlook = 256,
      dotWebPage = 512,
      dotMRP = 1024,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values run 0 through 4; emNone is 0, so an unassigned EditModeEnum reads as emNone.
   /// </summary>
   [System.Runtime.InteropServices.Guid("D35DBC85-0796-4E40-AC7A-83A95557F0BE")]
   public enum EditModeEnum
   {
      emNone = 0,
      emAdd = 1,
      emAddInProgress = 2,
      emDeleted = 3,
      emEdit = 4,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Two members; etUser is 0 and therefore the default.
   /// </summary>
   [System.Runtime.InteropServices.Guid("F864BC78-F185-402F-B767-0BC1E0E60146")]
   public enum EntityTypeEnum
   {
      etUser = 0,
      etRole = 1,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// erFalse and erTrue are 0 and 1, so Convert.ToInt32 on a bool maps onto them; erError, at 2,
   /// lies outside that pair.
   /// </summary>
   [System.Runtime.InteropServices.Guid("027979FD-6549-4992-AC46-5099548F4DC6")]
   public enum EvaluationResultEnum
   {
      erFalse = 0,
      erTrue = 1,
      erError = 2,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values run 0 through 17 without gaps. Composite names are values of their own: ftEditSet |
   /// ftExtensionModule is 0 | 10 = 10, which is ftExtensionModule, not ftEditSetOrExtensionModule
   /// (11).
   /// </summary>
   [System.Runtime.InteropServices.Guid("78541B60-0C1F-48DF-BAD3-59B327089071")]
   public enum FileType
   {
      ftEditSet = 0,
      ftDesignerObject = 1,
      ftImage = 2,
      ftImageIcon = 3,
      ftDatabase = 4,
      ftIcon = 5,
      ftBackup = 6,
      ftAny = 7,
      ftWav = 8,
      ftText = 9,
      ftExtensionModule = 10,
      ftEditSetOrExtensionModule = 11,
      ftAutomatedTask = 12,
      ftLanguage = 13,
      ftEditSetExtensionModuleOrLanguage = 14,
      ftSXLLanguage = 15,
      ftDLRLanguage = 16,
      ftOutlookAddInActions = 17,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// Values run 0 through 4 and are not flags: fomRecordLocator | fomForceCriterias is 2 | 3 = 3,
   /// which is fomForceCriterias, while fomRecordLocatorAndCriterias has its own value, 4.
   /// </summary>
   [System.Runtime.InteropServices.Guid("82A251C4-EAB8-48DE-815D-19ABD37796B7")]
   public enum FormOpenModeEnum
   {
      fomDefault = 0,
      fomRecordCreator = 1,
      fomRecordLocator = 2,
      fomForceCriterias = 3,
      fomRecordLocatorAndCriterias = 4,
   }
}

namespace EvmeVio
{
   /// <summary>
   /// ComImport wrapper for the add-on COM class. ClassInterfaceType.None means callers use _IAddon
   /// or IAddon, and every member call is forwarded to the COM object.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   [System.Runtime.InteropServices.Guid("4C9A1ABC-747D-4D6A-A542-F03EA6DD170C")]
   public class IAddonClass : _IAddon, IAddon
   {
      /// <summary>
      /// Both parameters are Optional and In only, and the Boolean result is the only value
      /// returned. InstalledAddons carries IDispatchConstant, which describes its default as an
      /// IDispatch constant.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809351)]
      public extern virtual System.Boolean Install([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface), System.Runtime.CompilerServices.IDispatchConstant] EvmeVio.IAddons InstalledAddons, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
      /// <summary>
      /// Silent is declared with a default of true, so a caller that omits it gets a silent
      /// uninstall request. Progress is optional and In only.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809352)]
      public extern virtual System.Boolean Uninstall([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(true)] System.Boolean Silent, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
      /// <summary>
      /// AllUsers must be supplied, while InstalledAddons may be omitted.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809353)]
      public extern virtual System.Boolean Activate([System.Runtime.InteropServices.In] System.Boolean AllUsers, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IAddons InstalledAddons);
      /// <summary>
      /// Takes only the AllUsers flag and returns a Boolean from the COM side.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809354)]
      public extern virtual System.Boolean Deactivate([System.Runtime.InteropServices.In] System.Boolean AllUsers);
      /// <summary>
      /// Parameterless; its Boolean result is all the caller gets back.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809355)]
      public extern virtual System.Boolean UpdateToCurrentVersion();
      /// <summary>
      /// Kind, IsActive and Priority can be read and written; each accessor is forwarded separately
      /// to the COM object.
      /// </summary>
      public extern virtual AddonKind Kind { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual bool IsActive { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual int Priority { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// Identification, Developer, Licensing and Loader have getters only, so callers change these
      /// parts through the returned objects rather than by replacing them.
      /// </summary>
      public extern virtual IAddonId Identification { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      public extern virtual IAddonDeveloper Developer { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      public extern virtual IAddonLicensing Licensing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      public extern virtual IAddonLoader Loader { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      /// <summary>
      /// Takes no parameters and returns a Boolean.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      public extern virtual bool UpdateDatabase();
   }
}

namespace EvmeVio
{
   /// <summary>
   /// ComImport wrapper for an add-on's identity; members are reached through _IAddonId or
   /// IAddonId.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   [System.Runtime.InteropServices.Guid("CBF69D0D-E0AE-4CB0-8766-55CD43591949")]
   public class IAddonIdClass : _IAddonId, IAddonId
   {
      /// <summary>
      /// Returns nothing; any effect stays inside the COM object.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809361)]
      public extern virtual void IncrementRevision();
      /// <summary>
      /// ID through Category and the text properties here are read-write strings forwarded to the
      /// COM object.
      /// </summary>
      public extern virtual string ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string Version { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// PrivateKey is read-write, while the two Encrypted properties below have getters only.
      /// </summary>
      public extern virtual string PrivateKey { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// EncryptedId and EncryptedPrivateKey cannot be assigned from managed code; there is no
      /// setter.
      /// </summary>
      public extern virtual string EncryptedId { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      public extern virtual string EncryptedPrivateKey { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      public extern virtual string Category { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string Summary { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// Languages is a VBA.Collection and can be replaced as a whole through its setter.
      /// </summary>
      public extern virtual VBA.Collection Languages { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// The three framework version properties are strings, so an ordinal string comparison orders
      /// "10.0" before "9.0". Parse them before comparing versions by magnitude.
      /// </summary>
      public extern virtual string FrameworkVersion { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string FrameworkMinVersion { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual string FrameworkMaxVersion { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      /// <summary>
      /// Returns its result as a string rather than a System.Guid.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      public extern virtual string NewGuid();
   }
}

namespace EvmeVio
{
   /// <summary>
   /// ComImport wrapper for add-on licensing; members are reached through _IAddonLicensing or
   /// IAddonLicensing.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   [System.Runtime.InteropServices.Guid("BEA1C021-9155-49BD-8CAE-DBDCBEA7BA09")]
   public class IAddonLicensingClass : _IAddonLicensing, IAddonLicensing
   {
      /// <summary>
      /// AllowEdit and AllowCopy each return a Boolean and take no input.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809346)]
      public extern virtual System.Boolean AllowEdit();
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809347)]
      public extern virtual System.Boolean AllowCopy();
      /// <summary>
      /// DaysLeft and SourceAccess are optional In/Out references with declared defaults of -1 and
      /// false. The COM side writes results back into them alongside the Boolean return, so a
      /// caller reads all three after the call.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809348)]
      public extern virtual System.Boolean ValidateUserLicense([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(- 1)] ref System.Int32 DaysLeft, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] ref System.Boolean SourceAccess);
      /// <summary>
      /// Returns the count as a 32-bit integer, with no argument in.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809349)]
      public extern virtual System.Int32 RetrieveDaysLeft();
      /// <summary>
      /// Addon is read-write; RequiresLicense holds a LicenseType and can also be set.
      /// </summary>
      public extern virtual IAddon Addon { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public extern virtual LicenseType RequiresLicense { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
   }
}

namespace EvmeVio
{
   /// <summary>
   /// ComImport wrapper that fills an add-on from a file, an MSXML document or an XML string, and
   /// writes one back out as XML.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.Guid("0FB19F9C-B3A8-4F0D-9651-0AB70B4443DD")]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   public class IAddonLoaderClass : _IAddonLoader, IAddonLoader
   {
      /// <summary>
      /// Filename crosses as a BSTR; the Boolean result is the only success signal returned.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809345)]
      public extern virtual System.Boolean LoadFromFile([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] System.String Filename);
      /// <summary>
      /// Takes an MSXML2 IXMLDOMDocument2 interface pointer, In only.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809346)]
      public extern virtual System.Boolean LoadFromDocument([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
      /// <summary>
      /// The XML text crosses as a BSTR, In only.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809347)]
      public extern virtual System.Boolean LoadFromXML([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] System.String XML);
      /// <summary>
      /// Takes an element and returns an element interface pointer, both marshaled as COM
      /// interfaces.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809348)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
      public extern virtual MSXML2.IXMLDOMElement Serialize([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
      /// <summary>
      /// Takes an MSXML element, In only, and reports the outcome as a Boolean.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809349)]
      public extern virtual System.Boolean ValidateXMLContents([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
      /// <summary>
      /// Read-write back-reference to an IAddon.
      /// </summary>
      public extern virtual IAddon Addon { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
   }
}

namespace EvmeVio
{
   /// <summary>
   /// DefaultMember("Item") together with DispId(0) on Item makes Item the default member, so
   /// late-bound callers can index the collection directly. Implementing IEnumerable lets foreach
   /// walk it through GetEnumerator.
   /// </summary>
   [System.Runtime.InteropServices.ComImport]
   [System.Runtime.InteropServices.Guid("15D1C08D-EF9A-4394-BE52-B536DE50024B")]
   [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
   [System.Reflection.DefaultMember("Item")]
   public class IAddonsClass : _IAddons, IAddons, System.Collections.IEnumerable
   {
      /// <summary>
      /// Get-only, so the count changes only through Add, Remove or Clear on the COM side.
      /// </summary>
      public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
      /// <summary>
      /// Item goes by reference as an interface pointer. Key, Before and After are optional
      /// VARIANTs (object with UnmanagedType.Struct), passed in and back out.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809345)]
      public extern virtual void Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IAddon Item, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object Key, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object Before, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object After);
      /// <summary>
      /// Index crosses as a VARIANT, so any VARIANT-compatible value can be passed; which entry it
      /// matches is decided by the COM object.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809346)]
      public extern virtual void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object Index);
      /// <summary>
      /// DispId 0 is the COM default-member id that late-bound indexing resolves to. The Index
      /// VARIANT is passed by reference in and out, and the element comes back as an IAddon
      /// interface pointer.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(0)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
      public extern virtual EvmeVio.IAddon Item([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object Index);
      /// <summary>
      /// Takes the same VARIANT Index as Item and returns a Boolean.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809347)]
      public extern virtual System.Boolean Exists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref System.Object Index);
      /// <summary>
      /// Parameterless; it empties the COM collection.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(1610809348)]
      public extern virtual void Clear();
      /// <summary>
      /// DispId -4 is the COM id for a collection's enumerator. EnumeratorToEnumVariantMarshaler
      /// wraps the returned IEnumVARIANT as an IEnumerator, so foreach steps through the COM
      /// collection, with elements typed as object until cast to IAddon.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispId(-4)]
      [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      public extern virtual System.Collections.IEnumerator GetEnumerator();
   }
}
