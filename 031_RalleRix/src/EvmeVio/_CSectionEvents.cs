namespace EvmeVio
{

    /// <summary>
    /// Events interface implemented by Section Object.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("74D918FD-0D45-4B54-BB87-39E51ECBBA7C")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _CSectionEvents
    {

        /// <summary>
        /// Raised before a record is added. Cancel is passed by reference, so a handler that sets
        /// it to true stops the add. Leaving it unchanged lets the add continue.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        void RaiseBeforeAdd([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised after a record has been added. It has no Cancel argument, so the add can no
        /// longer be stopped here.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        void RaiseAfterAdd();

        /// <summary>
        /// Raised before a record is deleted.
        /// </summary>
        /// <param name="Cancel">Setting Cancel to True cancels the action.</param>
        /// <param name="DataValidationError">Reference to DataValidationError object which holds the details of the error.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        void RaiseBeforeDelete([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);

        /// <summary>
        /// Raised at the beginning of delete record process.
        /// </summary>
        /// <param name="Cancel">Setting Cancel to True cancels the action.</param>
        /// <param name="DataValidationError">Reference to DataValidationError object which holds the details of the error.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        void RaiseBeginDelete([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);

        /// <summary>
        /// Raised after a record has been deleted. It takes no arguments, so the delete cannot be
        /// cancelled and no DataValidationError is returned here. Use RaiseBeforeDelete or
        /// RaiseBeginDelete to veto a delete.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        void RaiseAfterDelete();

        /// <summary>
        /// Raised before a section record is saved.
        /// </summary>
        /// <param name="IsNewRecord">True if the record is being Insert, Append or copied.</param>
        /// <param name="Cancel">Setting Cancel to true cancels the action.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        void RaiseBeforeSave([global::System.Runtime.InteropServices.InAttribute()] bool IsNewRecord, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised before a new section record is saved.
        /// </summary>
        /// <param name="Cancel">Setting Cancel to True cancels the action.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        void RaiseBeforeSaveNew([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised at the beginning of a save process.
        /// </summary>
        /// <param name="IsNewRecord">True if the record is being Insert, Append or copied.</param>
        /// <param name="Cancel">Setting Cancel to true cancels the action.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        void RaiseBeginSave([global::System.Runtime.InteropServices.InAttribute()] bool IsNewRecord, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised at the end of a save process.
        /// </summary>
        /// <param name="IsNewRecord">True if the record is being Insert, Append or copied.</param>
        /// <param name="Cancel">Setting Cancel to true cancels the action.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        void RaiseEndSave([global::System.Runtime.InteropServices.InAttribute()] bool IsNewRecord, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised after a section record has been saved.
        /// </summary>
        /// <param name="IsNewRecord">True if the record is being Insert, Append or copied.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        void RaiseAfterSave([global::System.Runtime.InteropServices.InAttribute()] bool IsNewRecord);

        /// <summary>
        /// Raised after a new record has been saved.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        void RaiseAfterSaveNew();

        /// <summary>
        /// Raised before a section record is canceled.
        /// </summary>
        /// <param name="Cancel">Setting Cancel to True cancels the action.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        void RaiseBeforeCancel([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised after a cancel has finished. It has no Cancel argument, unlike RaiseBeforeCancel,
        /// so it can only react to the cancel.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        void RaiseAfterCancel();

        /// <summary>
        /// Raised whenever a record is validated.
        /// </summary>
        /// <param name="Final">True when this validation is the final one.</param>
        /// <param name="Cancel">Setting Cancel to True cancels the action.</param>
        /// <param name="DataValidationError">Reference to DataValidationError object which holds the details of the error.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        void RaiseValidate([global::System.Runtime.InteropServices.InAttribute()] bool Final, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);

        /// <summary>
        /// Raised before the dataset is opened. A handler that sets Cancel to true stops the open.
        /// RaiseAfterOpenDataSet is the matching notification once the open is done.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        void RaiseBeforeOpenDataSet([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Cancel);

        /// <summary>
        /// Raised whenever the initial fetch is completed.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        void RaiseInitialFetchComplete();

        /// <summary>
        /// Raised whenever new records are fetched from the data source.
        /// </summary>
        /// <param name="Progress">The count of the last fetched record.</param>
        /// <param name="MaxProgress">The total count of the records to be fetched.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        void RaiseFetchProgress([global::System.Runtime.InteropServices.InAttribute()] int Progress, [global::System.Runtime.InteropServices.InAttribute()] int MaxProgress);

        /// <summary>
        /// Raised whenever the fetch is complete.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        void RaiseFetchComplete();

        /// <summary>
        /// Raised after the dataset has been opened.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        void RaiseAfterOpenDataSet();

        /// <summary>
        /// Raised after a resync on conflict.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        void RaiseAfterResyncOnConflict();

        /// <summary>
        /// Raised after values have been rolled back.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        void RaiseAfterRollback();

        /// <summary>
        /// Raised After a record is loaded.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        void RaiseRecordLoaded();

        /// <summary>
        /// Raised before a value is changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        void RaiseBeforeValueChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when a value is changing.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        /// <param name="CurrentRecordOnly">True when this is a single record.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        void RaiseValueChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [global::System.Runtime.InteropServices.InAttribute()] bool CurrentRecordOnly);

        /// <summary>
        /// Raised After a value has been changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        void RaiseAfterValueChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when a certain member's value should be refreshed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        /// <param name="CurrentRecordOnly">True when this is a single record.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        void RaiseRefreshValue([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [global::System.Runtime.InteropServices.InAttribute()] bool CurrentRecordOnly);

        /// <summary>
        /// Raised whenever a Member's source has changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        void RaiseSourceChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when one or more of the Default Value's arguments has changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        void RaiseDefaultValueChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when Visibility property of a Member has changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        void RaiseVisibilityChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when ReadOnly property of a Member has changed.
        /// </summary>
        /// <param name="Member">Reference to Member which changed.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809373)]
        void RaiseReadOnlyChanged([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// Raised when a value for a Virtual Member should be retrieved.
        /// </summary>
        /// <param name="Member">Reference to the Member.</param>
        /// <param name="Value">The value of the Virtual Member.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        void RaiseRequestVirtualValue([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);

        /// <summary>
        /// Raised when a format should be applied to the Member value.
        /// </summary>
        /// <param name="Member">Reference to the Member.</param>
        /// <param name="Handled">Indicates whether this event was handled.</param>
        /// <param name="FormattedValue">The formatted value of the Member.</param>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        void RaiseFormatValue([global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.IMember Member, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()] ref bool Handled, [global::System.Runtime.InteropServices.InAttribute()][global::System.Runtime.InteropServices.OutAttribute()][global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FormattedValue);
    }
}
