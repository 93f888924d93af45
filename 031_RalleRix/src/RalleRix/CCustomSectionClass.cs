/*
 * Binds a COM section object that also serves as a data set. One instance answers both describing
 * calls (Name, Members, Details, Parent, Indexes) and row calls (OpenObject, navigation, Save,
 * Delete, Validate). The members carry no DispId. They satisfy the six listed interfaces, whose
 * declarations decide how each call reaches the COM object. Results come back mostly as bools, and
 * validation problems return through ref IDataValidationError parameters rather than exceptions.
 */
namespace RalleRix {
    using System;
    using System.Runtime.InteropServices;
    using ADODB;
    using EvmeVio;
    
    
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so callers reach these members
    /// through the interfaces this class implements.
    /// </summary>
    [ComImport()]
    [Guid("B35EC9A8-2359-43BF-A072-7BDF700B1A9B")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    public class CCustomSectionClass : _CCustomSection, CCustomSection, _IExternalData, _ISection, _IRecordsetInfo, _IDataSet {
        
        // Methods
        public virtual extern bool IsCustomized();
        
        public virtual extern void AutoLoad();
        
        /// <summary>
        /// Stream is marshaled as an interface pointer, so a COM stream object has to be passed,
        /// not a .NET stream.
        /// </summary>
        public virtual extern void OpenRecordsetFromStream([In()] [MarshalAs(UnmanagedType.Interface)] Stream Stream);
        
        /// <summary>
        /// Reports its outcome as a bool, so callers must check the return value instead of waiting
        /// for an exception.
        /// </summary>
        public virtual extern bool Add();
        
        /// <summary>
        /// DataValidationError is an optional ref parameter marshaled as an interface. When a
        /// variable is passed, the COM side can hand back an IDataValidationError through it.
        /// </summary>
        public virtual extern bool Delete([In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)]
ref IDataValidationError DataValidationError);
        
        /// <summary>
        /// All four navigation methods return a bool, and EOF below can also be read after moving.
        /// </summary>
        public virtual extern bool MovePrevious();
        
        public virtual extern bool MoveNext();
        
        public virtual extern bool MoveFirst();
        
        public virtual extern bool MoveLast();
        
        /// <summary>
        /// Value is marshaled as a VARIANT, so any boxed primitive or string can be passed as the
        /// value to match in Field.
        /// </summary>
        public virtual extern void Find([In()] [MarshalAs(UnmanagedType.BStr)] string Field, [In()] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// Only OpenMode is required. Criterias and CustomSelect default to empty strings, ParentID
        /// to 0 and KeySetMode to false. Parameters crosses as a VARIANT, so a single value or an
        /// array can be passed.
        /// </summary>
        public virtual extern bool OpenObject([In()] OpenModeEnum OpenMode, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Criterias, [In()] [Optional()][DefaultParameterValue(0)] int ParentID, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string CustomSelect, [In()] [Optional()] OpenOptionsEnum OpenOptions, [In()] [Optional()][MarshalAs(UnmanagedType.Struct)] object Parameters, [In()] bool KeySetMode = false);
        
        public virtual extern void CloseObject();
        
        public virtual extern bool Refresh();
        
        /// <summary>
        /// Called with no arguments, it uses dsResyncAllValues with ResyncAll set to true.
        /// </summary>
        public virtual extern bool Resync([In()] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues, [In()] bool ResyncAll = true);
        
        /// <summary>
        /// ID and DataValidationError are both optional. A validation object, if any, comes back
        /// through the ref parameter alongside the bool result.
        /// </summary>
        public virtual extern bool Save([In()][Optional()] int ID, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        public virtual extern bool Cancel();
        
        public virtual extern bool CancelUpdate();   
        
        /// <summary>
        /// Field defaults to an empty string when omitted.
        /// </summary>
        public virtual extern void Sort([In()] [MarshalAs(UnmanagedType.BStr)] string Field = "");
        
        /// <summary>
        /// Unlike Delete and Save, the ref DataValidationError is required here. CurrentOnly
        /// defaults to false.
        /// </summary>
        public virtual extern bool Validate([In()] bool Final, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In()] bool CurrentOnly = false);
        
        /// <summary>
        /// The CConflicts argument is optional and in/out, so a passed variable may be replaced by
        /// the COM side.
        /// </summary>
        public virtual extern bool ResolveConflicts([In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
        /// <summary>
        /// Each property below has an InternalCall getter that forwards to the COM object, and all
        /// are read-only except Position.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool EOF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.SectionArea Area { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IDataSet DataSet { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMembers Members { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IPermissions Permissions { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMember RelationMember { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Position is the only property with a setter, so it is the one property callers can
        /// assign.
        /// </summary>
        public virtual extern int Position { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern global::LormeVio.CProperties Properties { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISections Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IIndexes Indexes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Section and Parent both return ISection and can therefore be used to walk upward through
        /// related sections.
        /// </summary>
        public virtual extern global::EvmeVio.ISection Parent { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Open defaults to false when the argument is omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.ISection SubSection(bool Open = false);
    }
}
