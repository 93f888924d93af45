/*
 * Wraps a COM member object that carries both metadata (name, data type, source field, section)
 * and a value (current, formatted, default), and that can write itself to or read itself from an
 * MSXML element. Methods such as XMLSerialize and GetClone carry no DispId, so they bind through
 * the listed interfaces rather than through a fixed dispatch number. Most properties are read-only
 * from managed code; Required, CurrentValue, HasDefault and DefaultValue also have setters.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The class implements five interfaces, so one COM object answers as a member, as an
    /// XML-serializable object and as a value. Casting between these interfaces performs a
    /// QueryInterface on the same object.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("C14CEB1D-545C-4022-AF3B-9CD652134E5E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMemberClass : _CMember, CMember, LormeVio._IXMLSerializable, EvmeVio._IMember, EvmeVio._IValue {
        
        /// <summary>
        /// CurrentOnly defaults to false, and that default is compiled into each caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809404)]
        public virtual extern void ClearCache([In()] bool CurrentOnly = false);
        
        /// <summary>
        /// Element is passed by reference in both directions, so the callee may swap the element
        /// the caller holds. The returned element is a separate result and is not necessarily the
        /// same node.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// Works in the opposite direction to XMLSerialize above, taking state in from the element
        /// that is passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// Returns the clone as the EvmeVio.IMember interface rather than as CMemberClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember GetClone();
        
        /// <summary>
        /// SourceMember is passed by value and in only, so nothing is written back to the caller's
        /// reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CopyMember([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember SourceMember);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsCustomized();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh([In()] bool CurrentOnly = false);
        
        /// <summary>
        /// The source is typed as EvmeVio.IValue, so any object implementing that interface can be
        /// passed, not just another member; the bool is the COM result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CopyValue([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IValue Source);
        public virtual extern bool AllowView { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataSource { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.DataTypeEnum DataType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.MemberTypeEnum MemberType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string SourceField { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// SubSection is declared as a method rather than a property because it takes AutoLoad,
        /// which defaults to true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EvmeVio.ISection SubSection(bool AutoLoad = true);
        public virtual extern global::EvmeVio.IValue Value { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string FullName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Required is read-write, like HasDefault, and its setter also runs in the COM object.
        /// </summary>
        public virtual extern bool Required { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool Hidden { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool IsRTF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int MaxLen { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string OutputFormat { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// CurrentValue and DefaultValue are typed object, so their values cross as VARIANTs and
        /// arrive boxed; callers must cast them to the type they expect.
        /// </summary>
        public virtual extern object CurrentValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IsNull { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// FormattedValue is also typed object but is read-only, and it is separate from
        /// CurrentValue.
        /// </summary>
        public virtual extern object FormattedValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool AllowEdit { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool HasDefault { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern object DefaultValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }
}
