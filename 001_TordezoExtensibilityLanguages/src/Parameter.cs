namespace Tordezo.Extensibility.Languages
{
	/// <summary>
	/// This class is used to serialize/deserialize a resource instance.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	internal class Parameter
	{
	    /// <summary>
	    /// The parameterless constructor leaves every flag false, CurrentEntryInfo unset and
	    /// TypeOfProcessing at the enum default.
	    /// </summary>
	    private bool _frameworkLoaded = false;
		

		private bool _delegateProcess;
		private bool _createNewStructure;
		private bool _processHeaderOnly;
		/// <summary>
		/// HeaderProcessed is not a constructor argument; it is state set while a resource is
		/// processed.
		/// </summary>
		private bool _headerProcessed = false;
		private bool _processStructureOnly;
		/// <summary>
		/// Exposed as TypeOfProcessing, just as _useSerializedText is exposed as
		/// UseSerializedContent.
		/// </summary>
		private ProcessingType _typeOfDeserialization;
		private bool _saveMetaAttribute;
		private bool _saveEmptyEntry;
		private bool _useSerializedText;
		private CurrentEntryInfo _currentEntryInfo;



		/// <summary>
		/// Constructor.
		/// </summary>
		public Parameter(bool delegateProc, bool procHeaderOnly, bool createNewStruct, bool useSerializedText, bool processStructOnly, ProcessingType typeOfDeserial, bool saveMetaAttrib, bool saveEmpty, bool frameworkLoaded)
		{
			// The argument order differs from the field order, and eight of the nine arguments are
			// bool. Swapping two of them still compiles, so callers must match positions exactly.
			_useSerializedText   = useSerializedText;
			_delegateProcess     =  delegateProc;
			_createNewStructure  =  createNewStruct;
			_processStructureOnly= processStructOnly;
			_processHeaderOnly   = procHeaderOnly;
			_typeOfDeserialization = typeOfDeserial;
			_saveEmptyEntry      = saveEmpty;
			_saveMetaAttribute   = saveMetaAttrib;
   		    _frameworkLoaded     = frameworkLoaded;
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		public Parameter()
		{

		}

		public bool UseSerializedContent
		{
			get { return _useSerializedText; }
			set { _useSerializedText = value; }
		}

		public CurrentEntryInfo CurrentEntryInfo
		{
			get { return _currentEntryInfo; }
			set { _currentEntryInfo = value; }
		}

		/// <summary>
		/// Get/Set if we create a new Structure. 
		/// <para>
		/// NOTE: This is only taken into consideration if we have loaded a resource that does not have
		/// a structure.
		/// </para>
		/// </summary>
		public bool CreateNewStructure
		{
			get { return _createNewStructure; }
			set { _createNewStructure = value; }
		}

		/// <summary>
		/// Get/Set information if we will serialize the structure only.
		/// </summary>
		public bool ProcessStructureOnly
		{
			get { return _processStructureOnly; }
			set { _processStructureOnly = value; }
		}

		/// <summary>
		/// Get/Set the type that will be used to process the resource.
		/// </summary>
		public ProcessingType TypeOfProcessing
		{
			get { return _typeOfDeserialization; }
			set { _typeOfDeserialization = value; }
		}
		
		/// <summary>
		/// Get/Set the delegate.
		/// </summary>
		public bool DelegateProcess
		{
			get { return _delegateProcess; }
			set { _delegateProcess = value; }
		}

		/// <summary>
		/// Get/Set information if we have only process the header.
		/// </summary>
		public bool ProcessHeaderOnly
		{
			get { return _processHeaderOnly; }
			set { _processHeaderOnly = value; }
		}

		/// <summary>
		/// Get/Set the information if we have processed the header of the Resource Element.
		/// </summary>
		public bool HeaderProcessed
		{
			get { return _headerProcessed; }
			set { _headerProcessed = value; }
		}

		/// <summary>
		/// Get/Set if we will save empty XTooltip.
		/// </summary>
		public bool SaveEmptyEntry
		{
			get { return _saveEmptyEntry; }
			set { _saveEmptyEntry = value; }
		}

		/// <summary>
		/// Get/Set if the complete MetaAttribute should be serialized.
		/// </summary>
		public bool SaveMetaAttribute
		{
			get { return _saveMetaAttribute; }
			set { _saveMetaAttribute = value; }
		}

		/// <summary>
		/// Gets/Sets information if the Framework is Loaded
		/// </summary>
		public bool IsFrameworkLoaded
		{
			get { return _frameworkLoaded; }
			set { _frameworkLoaded = value; }
		}

        /// <summary>
        /// Copies every field, including the HeaderProcessed state. A new field must be added here
        /// too, or copies will silently lose it.
        /// </summary>
        public void Assign(Parameter arg0)
        {
            _useSerializedText = arg0.UseSerializedContent;
            _currentEntryInfo = arg0.CurrentEntryInfo;
            _createNewStructure = arg0.CreateNewStructure;
            _processStructureOnly = arg0.ProcessStructureOnly;
            _typeOfDeserialization = arg0.TypeOfProcessing;
            _delegateProcess = arg0.DelegateProcess;
            _processHeaderOnly = arg0.ProcessHeaderOnly;
            _headerProcessed = arg0.HeaderProcessed;
            _saveEmptyEntry = arg0.SaveEmptyEntry;
            _saveMetaAttribute = arg0.SaveMetaAttribute;
            _frameworkLoaded = arg0.IsFrameworkLoaded;
        }

        /// <summary>
        /// This is the reverse of Assign: it copies this instance into arg0.
        /// </summary>
        public void AssignTo(Parameter arg0)
        {
            arg0.Assign(this);
        }

	}
}
