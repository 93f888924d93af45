/*
 * Wraps a COM filter helper that returns a collection of date options and fills date ranges for a
 * chosen list entry. The two methods return their results through a collection and through ref
 * DateTime values.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("D46210D6-AFE7-48D0-9980-180310824893")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFilterUtilsClass : _CFilterUtils, CFilterUtils {

            /// <summary>
            /// When omitted, AddSeparators is false and ShowAllPeriodValue is true. The options
            /// come back as a VBA.Collection interface.
            /// </summary>
            [DispId(0x60030000)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern VBA.Collection GetDateOptions(
                [In()]  
                [Optional()]  
                [DefaultParameterValue(false)]  
                bool AddSeparators, 
                [In()]  
                [Optional()]  
                [DefaultParameterValue(true)]  
                bool ShowAllPeriodValue);

        /// <summary>
        /// DateListIndex and CurrentDateFrom are input only. CurrentDateTo, DateFrom and DateTo are
        /// In/Out refs, so the computed range is read from the caller's variables after the call.
        /// </summary>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetDates(
            [In()] 
            SyraLia.DateListEnum DateListIndex, 
            [In()] 
            System.DateTime CurrentDateFrom, 
            [In()] 
            [Out()] 
            ref System.DateTime CurrentDateTo, 
            [In()] 
            [Out()] 
            ref System.DateTime DateFrom, 
            [In()] 
            [Out()] 
            ref System.DateTime DateTo);
    }
}
