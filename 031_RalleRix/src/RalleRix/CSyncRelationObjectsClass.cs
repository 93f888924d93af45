/*
 * Wraps a COM object holding sync relation data objects and their states. All of that state lives
 * in the COM object, since this class has no fields. Initialize receives header and detail
 * sections. States are then read either per object id or per object type. Each of the two
 * next-state methods maps a current state to another state. The plural setter and the two
 * Get…Relations methods return VBA Collection objects of relations.
 */
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using VBA;

namespace RalleRix
{
    [ComImport]
    [Guid("58DA6214-392B-41C0-9240-91C5DF29EF61")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncRelationObjectsClass : _CSyncRelationObjects, CSyncRelationObjects
    {
        /// <summary>
        /// get_Item taking an int is the COM indexed item property surfaced as a method. It returns
        /// a CSyncRelationObject interface.
        /// </summary>
        [DispId(1745027074)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CSyncRelationObject get_Item([In] int Index);

        [DispId(1745027073)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern SyncRelationDataObjectState get_SyncRelationObjectsTypeState([In] SyncRelationDataObjectType Value);

        [DispId(1745027072)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern SyncRelationDataObjectState get_SyncRelationObjectState([In][MarshalAs(UnmanagedType.BStr)] string DataObjectId);

        /// <summary>
        /// Both sections are passed by reference in and out, so the COM object may replace the
        /// caller's ISection references. Pass variables, not expressions.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Initialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref ISection HeaderSection, [In][Out][MarshalAs(UnmanagedType.Interface)] ref ISection DetailSection);

        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern SyncRelationDataObjectState GetSyncRelationObjectNextState([In] SyncRelationDataObjectState CurrentState);

        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern SyncRelationDataObjectState GetSyncRelationTypeNextState([In] SyncRelationDataObjectState CurrentState);

        /// <summary>
        /// This returns a bool, whereas the type-wide setter that follows returns a Collection
        /// instead.
        /// </summary>
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool SetSyncRelationObjectState([In][MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In] SyncRelationDataObjectState State);

        /// <summary>
        /// Relations is optional with a dispatch-constant default, so the collection may be left
        /// out. The declared result is a Collection either way.
        /// </summary>
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Collection SetSyncRelationObjectsState([In] SyncRelationDataObjectType DataObjectType, [In] SyncRelationDataObjectState State, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] Collection Relations);

        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Collection GetSyncRelationObjectsRelations([In] SyncRelationDataObjectType DataObjectType, [In] SyncRelationDataObjectState State);

        /// <summary>
        /// Relations is an optional in/out reference, so the COM side may replace the caller's
        /// Collection as well as return one.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Collection GetSyncRelationObjectRelations([In][MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In] SyncRelationDataObjectState State, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] ref Collection Relations);
    }
}
