/*
 * Wraps a COM sync relation whose only member here, Initialize, takes an optional header ISection
 * and an optional relation id.
 */
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("4F5B3113-5BDE-409A-986C-87C3440950A2")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncRelationClass : _CSyncRelation, CSyncRelation
    {
        /// <summary>
        /// HeaderSection's optional default is marked as a dispatch constant, and RelationId is
        /// also optional, so both arguments may be omitted.
        /// </summary>
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Initialize([In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ISection HeaderSection, [In][Optional] int RelationId);
    }
}
