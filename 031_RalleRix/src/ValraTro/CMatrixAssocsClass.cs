/*
 * Binds .NET calls to a COM object created from this class's GUID. Every member is extern
 * InternalCall, so the runtime forwards each call to the COM component and no method body runs in
 * .NET. The DispId values let late-bound IDispatch callers reach the same members by number.
 * Execute and Cancel come with the two action interfaces the class also implements.
 */
using System;

namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("B822617B-67F1-4266-B12C-06A22167BD68")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CMatrixAssocsClass : _CMatrixAssocs, CMatrixAssocs, RalleRix._ISyncMultiStepAction, EvmeVio._ICancellableAction
    {
        [DispIdAttribute(1610809349)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In()] int MatrixID);

        [DispIdAttribute(1610809350)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void AddByDimensionID([In()] int DimensionID);

        /// <summary>
        /// Key travels as a VARIANT, so an int ID or a string both marshal; which key kinds are
        /// accepted is decided on the COM side.
        /// </summary>
        [DispIdAttribute(1610809351)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Key);

        [DispIdAttribute(1610809352)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        [DispIdAttribute(1610809353)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ClearCaches();

        /// <summary>
        /// Omitting the argument sends false; C# inserts that default into the caller's compiled
        /// code rather than reading it at run time.
        /// </summary>
        [DispIdAttribute(1610809354)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void SynchronizeMatrixAssociations([In()] bool ClearPreviousAssociations = false);

        /// <summary>
        /// Unlike the members above, Execute and Cancel carry no DispId here; Progress goes across
        /// as a COM interface pointer and Step as a plain int.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In()] [MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [In()] int Step);

        /// <summary>
        /// Cancellable action hook from the EvmeVio interface.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Cancel();
    }
}
