/*
 * Wraps a COM statistics object whose calls the CLR forwards through runtime InternalCall. Besides
 * its own members it implements _ISyncMultiStepAction, so the same object can also be driven
 * through Execute.
 */
using LormeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("C6D77A62-BA3E-4895-B417-AFC7BB094DE3")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CStatisticsClass : _CStatistics, CStatistics, _ISyncMultiStepAction
    {
        /// <summary>
        /// UserName defaults to an empty string when the caller omits it.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void InsertStatistic([In] int StatId, [In] int SourceID, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string UserName);

        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetSourceIDFromModuleID([In][MarshalAs(UnmanagedType.BStr)] string ModuleID);

        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool PublishStatistics();

        /// <summary>
        /// Execute has no DispId here because it is the _ISyncMultiStepAction member. The IProgress
        /// argument crosses as a COM interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] IProgress Progress, [In] int Step);
    }
}
