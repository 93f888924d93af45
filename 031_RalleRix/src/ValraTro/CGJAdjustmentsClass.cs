/*
 * Wraps a COM journal adjustment object with three extern calls: Initialize with optional source
 * and comment strings, CreateAdjustment with ids, a date and balance pairs, and SaveAdjustment.
 * Each call returns a bool from the COM side, and this class keeps no state of its own.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("1B2E76F3-02D4-4211-AB23-4FE070203752")]
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    public class CGJAdjustmentsClass : _CGJAdjustments, CGJAdjustments {

        /// <summary>
        /// Both strings default to "" when omitted and are sent as BSTRs.
        /// </summary>
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Initialize(
            [In()]  
            [Optional()]  
            [DefaultParameterValue("")]  
            [MarshalAs(UnmanagedType.BStr)] 
            string strSource, 
            [In()]  
            [Optional()]  
            [DefaultParameterValue("")]  
            [MarshalAs(UnmanagedType.BStr)] 
            string strComment);

        /// <summary>
        /// The four balances are decimals marshalled as COM CURRENCY, a fixed-point type with four
        /// decimal places, so each value must fit that type's range. The ids and the date are
        /// passed input-only.
        /// </summary>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CreateAdjustment(
            [In()] 
            int ExAcctId, 
            [In()] 
            System.DateTime AdjustmentDate, 
            [In()] 
            [MarshalAs(UnmanagedType.Currency)] 
            decimal OldBalance, 
            [In()] 
            [MarshalAs(UnmanagedType.Currency)] 
            decimal NewBalance, 
            [In()] 
            [MarshalAs(UnmanagedType.Currency)]  
            decimal OldForeignBalance, 
            [In()] 
            [MarshalAs(UnmanagedType.Currency)]  
            decimal NewForeignBalance, 
            [In()] 
            int ExCurrencyId, 
            [In()]  
            int ExSegmentId, 
            [In()]  
            int ExProjId);

        /// <summary>
        /// Takes no arguments, so whatever it saves must already be held by the COM object.
        /// </summary>
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SaveAdjustment();
    }
}
